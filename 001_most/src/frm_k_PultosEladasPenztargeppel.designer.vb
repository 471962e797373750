Partial Class frm_k_PultosEladasPenztargeppel
    Inherits System.Windows.Forms.Form

    'Megjegyzés: A következő eljárásra szükség van a Windows Form-tervezőhöz
    'A Windows Form-tervezővel módosítható. Ne módosítsa a kódszerkesztővel.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_k_PultosEladasPenztargeppel))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbl_Fizetendo = New System.Windows.Forms.Label
        Me.lbl_Penznem = New System.Windows.Forms.Label
        Me.dgrd_AfaOsszesito = New System.Windows.Forms.DataGridView
        Me.pnl_Hiba = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lbl_Hiba = New System.Windows.Forms.Label
        Me.grp_Tetelek = New System.Windows.Forms.GroupBox
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tssl_Penztargepneve = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsl_Raktar = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssl_UgyfelNeve = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssl_Dolgozom = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.cmd_SzamlaNyomtatasa = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmd_Megsem = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbl_tetelKeresese = New System.Windows.Forms.Label
        Me.cmd_tetelKeresese = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_EgyTetelTorlese = New System.Windows.Forms.Button
        Me.cmd_PosRogzit = New System.Windows.Forms.Button
        Me.cmd_ArModositas = New System.Windows.Forms.Button
        Me.nud_KedvezmenySzazalek = New System.Windows.Forms.NumericUpDown
        Me.txt_PosVonalkod = New System.Windows.Forms.TextBox
        Me.cmd_UgyfelKivalaszt = New System.Windows.Forms.Button
        Me.cmd_TetelekFelvitele = New System.Windows.Forms.Button
        Me.cmd_PalackVisszavaltas = New System.Windows.Forms.Button
        Me.grp_PostetelFelvitel = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lbl_PosVonalkod = New System.Windows.Forms.Label
        Me.nud_PosMennyiseg = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lbl_PosRogzit = New System.Windows.Forms.Label
        Me.cmnu_Nyomtatas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SzámlaNyomtatásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TételesListaNyomtatásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lbl_Torles = New System.Windows.Forms.Label
        Me.cmnu_Ugyfel = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MásikÜgyfélVálasztásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KiválasztásMegszüntetéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnu_TetelekFelvitele = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BejövőRendelésbőlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.pnl_Munkaterulet = New System.Windows.Forms.Panel
        Me.lbl_FolytatasEscvel = New System.Windows.Forms.Label
        Me.Usr_datagridview1 = New most.usr_datagridview
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgrd_AfaOsszesito, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Hiba.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Tetelek.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.nud_KedvezmenySzazalek, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_PostetelFelvitel.SuspendLayout()
        CType(Me.nud_PosMennyiseg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnu_Nyomtatas.SuspendLayout()
        Me.cmnu_Ugyfel.SuspendLayout()
        Me.cmnu_TetelekFelvitele.SuspendLayout()
        Me.pnl_Munkaterulet.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lbl_Fizetendo)
        Me.GroupBox1.Controls.Add(Me.lbl_Penznem)
        Me.GroupBox1.Controls.Add(Me.dgrd_AfaOsszesito)
        Me.GroupBox1.Controls.Add(Me.pnl_Hiba)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1540, 128)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fizetendő"
        '
        'lbl_Fizetendo
        '
        Me.lbl_Fizetendo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_Fizetendo.Font = New System.Drawing.Font("Courier New", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Fizetendo.Location = New System.Drawing.Point(592, 18)
        Me.lbl_Fizetendo.Name = "lbl_Fizetendo"
        Me.lbl_Fizetendo.Size = New System.Drawing.Size(512, 107)
        Me.lbl_Fizetendo.TabIndex = 1
        Me.lbl_Fizetendo.Text = "0"
        Me.lbl_Fizetendo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Penznem
        '
        Me.lbl_Penznem.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbl_Penznem.Font = New System.Drawing.Font("Courier New", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Penznem.Location = New System.Drawing.Point(1104, 18)
        Me.lbl_Penznem.Name = "lbl_Penznem"
        Me.lbl_Penznem.Size = New System.Drawing.Size(223, 107)
        Me.lbl_Penznem.TabIndex = 0
        Me.lbl_Penznem.Text = "HUF"
        Me.lbl_Penznem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgrd_AfaOsszesito
        '
        Me.dgrd_AfaOsszesito.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgrd_AfaOsszesito.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgrd_AfaOsszesito.Dock = System.Windows.Forms.DockStyle.Right
        Me.dgrd_AfaOsszesito.Location = New System.Drawing.Point(1327, 18)
        Me.dgrd_AfaOsszesito.Name = "dgrd_AfaOsszesito"
        Me.dgrd_AfaOsszesito.RowHeadersVisible = False
        Me.dgrd_AfaOsszesito.Size = New System.Drawing.Size(210, 107)
        Me.dgrd_AfaOsszesito.TabIndex = 5
        '
        'pnl_Hiba
        '
        Me.pnl_Hiba.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnl_Hiba.Controls.Add(Me.lbl_FolytatasEscvel)
        Me.pnl_Hiba.Controls.Add(Me.PictureBox1)
        Me.pnl_Hiba.Controls.Add(Me.lbl_Hiba)
        Me.pnl_Hiba.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_Hiba.Location = New System.Drawing.Point(3, 18)
        Me.pnl_Hiba.Name = "pnl_Hiba"
        Me.pnl_Hiba.Size = New System.Drawing.Size(589, 107)
        Me.pnl_Hiba.TabIndex = 4
        Me.pnl_Hiba.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Padding = New System.Windows.Forms.Padding(10)
        Me.PictureBox1.Size = New System.Drawing.Size(64, 107)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'lbl_Hiba
        '
        Me.lbl_Hiba.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Hiba.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbl_Hiba.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Hiba.ForeColor = System.Drawing.Color.Red
        Me.lbl_Hiba.Location = New System.Drawing.Point(64, 0)
        Me.lbl_Hiba.Name = "lbl_Hiba"
        Me.lbl_Hiba.Size = New System.Drawing.Size(525, 107)
        Me.lbl_Hiba.TabIndex = 2
        Me.lbl_Hiba.Text = "HIBA SZÖVEGE"
        Me.lbl_Hiba.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Tetelek
        '
        Me.grp_Tetelek.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Tetelek.BackColor = System.Drawing.Color.Transparent
        Me.grp_Tetelek.Controls.Add(Me.Usr_datagridview1)
        Me.grp_Tetelek.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.grp_Tetelek.Location = New System.Drawing.Point(8, 8)
        Me.grp_Tetelek.Name = "grp_Tetelek"
        Me.grp_Tetelek.Size = New System.Drawing.Size(1544, 368)
        Me.grp_Tetelek.TabIndex = 2
        Me.grp_Tetelek.TabStop = False
        Me.grp_Tetelek.Text = "Tételek"
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 200
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Stop Media_16.png")
        Me.ImageList1.Images.SetKeyName(1, "Circle_01_16.png")
        Me.ImageList1.Images.SetKeyName(2, "Circle_16.png")
        Me.ImageList1.Images.SetKeyName(3, "CircledCheck Box - 01_16.png")
        Me.ImageList1.Images.SetKeyName(4, "Target_16.png")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssl_Penztargepneve, Me.tsl_Raktar, Me.ToolStripStatusLabel1, Me.tssl_UgyfelNeve, Me.tssl_Dolgozom, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 611)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1557, 24)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssl_Penztargepneve
        '
        Me.tssl_Penztargepneve.AutoToolTip = True
        Me.tssl_Penztargepneve.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tssl_Penztargepneve.Name = "tssl_Penztargepneve"
        Me.tssl_Penztargepneve.Size = New System.Drawing.Size(181, 19)
        Me.tssl_Penztargepneve.Text = "Pénztárgép neve, betöltés alatt..."
        '
        'tsl_Raktar
        '
        Me.tsl_Raktar.Name = "tsl_Raktar"
        Me.tsl_Raktar.Size = New System.Drawing.Size(16, 19)
        Me.tsl_Raktar.Text = "..."
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackgroundImage = CType(resources.GetObject("ToolStripStatusLabel1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 19)
        '
        'tssl_UgyfelNeve
        '
        Me.tssl_UgyfelNeve.Image = CType(resources.GetObject("tssl_UgyfelNeve.Image"), System.Drawing.Image)
        Me.tssl_UgyfelNeve.Name = "tssl_UgyfelNeve"
        Me.tssl_UgyfelNeve.Size = New System.Drawing.Size(106, 19)
        Me.tssl_UgyfelNeve.Text = "Ismeretlen vevő"
        Me.tssl_UgyfelNeve.ToolTipText = "Aktuális ügyfél neve és adatlapjának megtekintése."
        '
        'tssl_Dolgozom
        '
        Me.tssl_Dolgozom.Name = "tssl_Dolgozom"
        Me.tssl_Dolgozom.Size = New System.Drawing.Size(1239, 19)
        Me.tssl_Dolgozom.Spring = True
        Me.tssl_Dolgozom.Text = "..."
        Me.tssl_Dolgozom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackgroundImage = CType(resources.GetObject("ToolStripStatusLabel2.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 19)
        '
        'cmd_SzamlaNyomtatasa
        '
        Me.cmd_SzamlaNyomtatasa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_SzamlaNyomtatasa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_SzamlaNyomtatasa.Image = CType(resources.GetObject("cmd_SzamlaNyomtatasa.Image"), System.Drawing.Image)
        Me.cmd_SzamlaNyomtatasa.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_SzamlaNyomtatasa.Location = New System.Drawing.Point(1344, 392)
        Me.cmd_SzamlaNyomtatasa.Name = "cmd_SzamlaNyomtatasa"
        Me.cmd_SzamlaNyomtatasa.Size = New System.Drawing.Size(98, 64)
        Me.cmd_SzamlaNyomtatasa.TabIndex = 33
        Me.cmd_SzamlaNyomtatasa.Tag = "Label1"
        Me.cmd_SzamlaNyomtatasa.Text = "Nyomtatás"
        Me.cmd_SzamlaNyomtatasa.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_SzamlaNyomtatasa, "Számla vagy tételes lista újranyomtatása.")
        Me.cmd_SzamlaNyomtatasa.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(8, 448)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "CTRL+F4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(8, 384)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 25
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Kilépés"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Kilépés a programból.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(1345, 456)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 16)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "F5"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_tetelKeresese
        '
        Me.lbl_tetelKeresese.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_tetelKeresese.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_tetelKeresese.ForeColor = System.Drawing.Color.Green
        Me.lbl_tetelKeresese.Location = New System.Drawing.Point(1033, 456)
        Me.lbl_tetelKeresese.Name = "lbl_tetelKeresese"
        Me.lbl_tetelKeresese.Size = New System.Drawing.Size(96, 16)
        Me.lbl_tetelKeresese.TabIndex = 29
        Me.lbl_tetelKeresese.Text = "F7"
        Me.lbl_tetelKeresese.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_tetelKeresese
        '
        Me.cmd_tetelKeresese.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_tetelKeresese.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_tetelKeresese.Image = CType(resources.GetObject("cmd_tetelKeresese.Image"), System.Drawing.Image)
        Me.cmd_tetelKeresese.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_tetelKeresese.Location = New System.Drawing.Point(1033, 392)
        Me.cmd_tetelKeresese.Name = "cmd_tetelKeresese"
        Me.cmd_tetelKeresese.Size = New System.Drawing.Size(96, 64)
        Me.cmd_tetelKeresese.TabIndex = 32
        Me.cmd_tetelKeresese.Tag = "lbl_tetelKeresese"
        Me.cmd_tetelKeresese.Text = "Tétel keres"
        Me.cmd_tetelKeresese.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_tetelKeresese, "Tétel keresése egyéb adat alapján.")
        Me.cmd_tetelKeresese.UseVisualStyleBackColor = True
        '
        'cmd_EgyTetelTorlese
        '
        Me.cmd_EgyTetelTorlese.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_EgyTetelTorlese.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_EgyTetelTorlese.Image = CType(resources.GetObject("cmd_EgyTetelTorlese.Image"), System.Drawing.Image)
        Me.cmd_EgyTetelTorlese.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_EgyTetelTorlese.Location = New System.Drawing.Point(1240, 392)
        Me.cmd_EgyTetelTorlese.Name = "cmd_EgyTetelTorlese"
        Me.cmd_EgyTetelTorlese.Size = New System.Drawing.Size(96, 64)
        Me.cmd_EgyTetelTorlese.TabIndex = 31
        Me.cmd_EgyTetelTorlese.Tag = "lbl_Torles"
        Me.cmd_EgyTetelTorlese.Text = "Tétel törlés"
        Me.cmd_EgyTetelTorlese.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_EgyTetelTorlese, "Egy tétel törlése.")
        Me.cmd_EgyTetelTorlese.UseVisualStyleBackColor = True
        '
        'cmd_PosRogzit
        '
        Me.cmd_PosRogzit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_PosRogzit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_PosRogzit.Image = CType(resources.GetObject("cmd_PosRogzit.Image"), System.Drawing.Image)
        Me.cmd_PosRogzit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_PosRogzit.Location = New System.Drawing.Point(1448, 392)
        Me.cmd_PosRogzit.Name = "cmd_PosRogzit"
        Me.cmd_PosRogzit.Size = New System.Drawing.Size(96, 64)
        Me.cmd_PosRogzit.TabIndex = 34
        Me.cmd_PosRogzit.Tag = "lbl_PosRogzit"
        Me.cmd_PosRogzit.Text = "Rögzít"
        Me.cmd_PosRogzit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_PosRogzit, "Nyugta rögzzítése, nyomtatása.")
        Me.cmd_PosRogzit.UseVisualStyleBackColor = True
        '
        'cmd_ArModositas
        '
        Me.cmd_ArModositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_ArModositas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_ArModositas.Image = CType(resources.GetObject("cmd_ArModositas.Image"), System.Drawing.Image)
        Me.cmd_ArModositas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_ArModositas.Location = New System.Drawing.Point(1136, 392)
        Me.cmd_ArModositas.Name = "cmd_ArModositas"
        Me.cmd_ArModositas.Size = New System.Drawing.Size(96, 64)
        Me.cmd_ArModositas.TabIndex = 30
        Me.cmd_ArModositas.Tag = ""
        Me.cmd_ArModositas.Text = "Ár módosít"
        Me.cmd_ArModositas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_ArModositas, "A már felvett tétel bruttó egységárának módosítása.")
        Me.cmd_ArModositas.UseVisualStyleBackColor = True
        '
        'nud_KedvezmenySzazalek
        '
        Me.nud_KedvezmenySzazalek.Location = New System.Drawing.Point(104, 40)
        Me.nud_KedvezmenySzazalek.Name = "nud_KedvezmenySzazalek"
        Me.nud_KedvezmenySzazalek.Size = New System.Drawing.Size(72, 20)
        Me.nud_KedvezmenySzazalek.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.nud_KedvezmenySzazalek, "További kedvezmény százalékos megadása.")
        '
        'txt_PosVonalkod
        '
        Me.txt_PosVonalkod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_PosVonalkod.Location = New System.Drawing.Point(184, 40)
        Me.txt_PosVonalkod.Name = "txt_PosVonalkod"
        Me.txt_PosVonalkod.Size = New System.Drawing.Size(408, 20)
        Me.txt_PosVonalkod.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txt_PosVonalkod, "Termék, megrendelés vagy vevőkártya vonalkódja.")
        '
        'cmd_UgyfelKivalaszt
        '
        Me.cmd_UgyfelKivalaszt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_UgyfelKivalaszt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_UgyfelKivalaszt.Image = CType(resources.GetObject("cmd_UgyfelKivalaszt.Image"), System.Drawing.Image)
        Me.cmd_UgyfelKivalaszt.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_UgyfelKivalaszt.Location = New System.Drawing.Point(928, 392)
        Me.cmd_UgyfelKivalaszt.Name = "cmd_UgyfelKivalaszt"
        Me.cmd_UgyfelKivalaszt.Size = New System.Drawing.Size(96, 64)
        Me.cmd_UgyfelKivalaszt.TabIndex = 35
        Me.cmd_UgyfelKivalaszt.Tag = ""
        Me.cmd_UgyfelKivalaszt.Text = "Ügyfél"
        Me.cmd_UgyfelKivalaszt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_UgyfelKivalaszt, "Ügyfél kiválasztása")
        Me.cmd_UgyfelKivalaszt.UseVisualStyleBackColor = True
        '
        'cmd_TetelekFelvitele
        '
        Me.cmd_TetelekFelvitele.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_TetelekFelvitele.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_TetelekFelvitele.Image = CType(resources.GetObject("cmd_TetelekFelvitele.Image"), System.Drawing.Image)
        Me.cmd_TetelekFelvitele.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_TetelekFelvitele.Location = New System.Drawing.Point(824, 392)
        Me.cmd_TetelekFelvitele.Name = "cmd_TetelekFelvitele"
        Me.cmd_TetelekFelvitele.Size = New System.Drawing.Size(96, 64)
        Me.cmd_TetelekFelvitele.TabIndex = 37
        Me.cmd_TetelekFelvitele.Tag = ""
        Me.cmd_TetelekFelvitele.Text = "Tételek..."
        Me.cmd_TetelekFelvitele.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_TetelekFelvitele, "Tételek felvétele egyéb forrásból.")
        Me.cmd_TetelekFelvitele.UseVisualStyleBackColor = True
        '
        'cmd_PalackVisszavaltas
        '
        Me.cmd_PalackVisszavaltas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_PalackVisszavaltas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_PalackVisszavaltas.Image = CType(resources.GetObject("cmd_PalackVisszavaltas.Image"), System.Drawing.Image)
        Me.cmd_PalackVisszavaltas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_PalackVisszavaltas.Location = New System.Drawing.Point(720, 392)
        Me.cmd_PalackVisszavaltas.Name = "cmd_PalackVisszavaltas"
        Me.cmd_PalackVisszavaltas.Size = New System.Drawing.Size(96, 64)
        Me.cmd_PalackVisszavaltas.TabIndex = 38
        Me.cmd_PalackVisszavaltas.Tag = ""
        Me.cmd_PalackVisszavaltas.Text = "Visszaváltás"
        Me.cmd_PalackVisszavaltas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_PalackVisszavaltas, "Palack visszaváltás vonalkód alapján.")
        Me.cmd_PalackVisszavaltas.UseVisualStyleBackColor = True
        '
        'grp_PostetelFelvitel
        '
        Me.grp_PostetelFelvitel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_PostetelFelvitel.Controls.Add(Me.Label2)
        Me.grp_PostetelFelvitel.Controls.Add(Me.nud_KedvezmenySzazalek)
        Me.grp_PostetelFelvitel.Controls.Add(Me.Label7)
        Me.grp_PostetelFelvitel.Controls.Add(Me.txt_PosVonalkod)
        Me.grp_PostetelFelvitel.Controls.Add(Me.lbl_PosVonalkod)
        Me.grp_PostetelFelvitel.Controls.Add(Me.nud_PosMennyiseg)
        Me.grp_PostetelFelvitel.Controls.Add(Me.Label3)
        Me.grp_PostetelFelvitel.Controls.Add(Me.Label6)
        Me.grp_PostetelFelvitel.Location = New System.Drawing.Point(112, 381)
        Me.grp_PostetelFelvitel.Name = "grp_PostetelFelvitel"
        Me.grp_PostetelFelvitel.Size = New System.Drawing.Size(600, 83)
        Me.grp_PostetelFelvitel.TabIndex = 30
        Me.grp_PostetelFelvitel.TabStop = False
        Me.grp_PostetelFelvitel.Text = "Következő tétel"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(8, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 14)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "F6"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(104, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Kedv.%:"
        '
        'lbl_PosVonalkod
        '
        Me.lbl_PosVonalkod.AutoSize = True
        Me.lbl_PosVonalkod.BackColor = System.Drawing.Color.Transparent
        Me.lbl_PosVonalkod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_PosVonalkod.Location = New System.Drawing.Point(184, 24)
        Me.lbl_PosVonalkod.Name = "lbl_PosVonalkod"
        Me.lbl_PosVonalkod.Size = New System.Drawing.Size(64, 13)
        Me.lbl_PosVonalkod.TabIndex = 2
        Me.lbl_PosVonalkod.Text = "Vonalkód:"
        '
        'nud_PosMennyiseg
        '
        Me.nud_PosMennyiseg.DecimalPlaces = 2
        Me.nud_PosMennyiseg.Location = New System.Drawing.Point(8, 40)
        Me.nud_PosMennyiseg.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nud_PosMennyiseg.Minimum = New Decimal(New Integer() {999999, 0, 0, -2147483648})
        Me.nud_PosMennyiseg.Name = "nud_PosMennyiseg"
        Me.nud_PosMennyiseg.Size = New System.Drawing.Size(88, 20)
        Me.nud_PosMennyiseg.TabIndex = 0
        Me.nud_PosMennyiseg.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Mennyiség:"
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(184, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(408, 20)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "F9"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lbl_PosRogzit
        '
        Me.lbl_PosRogzit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_PosRogzit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_PosRogzit.ForeColor = System.Drawing.Color.Green
        Me.lbl_PosRogzit.Location = New System.Drawing.Point(1449, 456)
        Me.lbl_PosRogzit.Name = "lbl_PosRogzit"
        Me.lbl_PosRogzit.Size = New System.Drawing.Size(95, 16)
        Me.lbl_PosRogzit.TabIndex = 33
        Me.lbl_PosRogzit.Text = "F12"
        Me.lbl_PosRogzit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmnu_Nyomtatas
        '
        Me.cmnu_Nyomtatas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SzámlaNyomtatásToolStripMenuItem, Me.TételesListaNyomtatásToolStripMenuItem})
        Me.cmnu_Nyomtatas.Name = "cmnu_Nyomtatas"
        Me.cmnu_Nyomtatas.Size = New System.Drawing.Size(232, 48)
        Me.cmnu_Nyomtatas.Text = "Nyomtatás"
        '
        'SzámlaNyomtatásToolStripMenuItem
        '
        Me.SzámlaNyomtatásToolStripMenuItem.Image = CType(resources.GetObject("SzámlaNyomtatásToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SzámlaNyomtatásToolStripMenuItem.Name = "SzámlaNyomtatásToolStripMenuItem"
        Me.SzámlaNyomtatásToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.SzámlaNyomtatásToolStripMenuItem.Text = "Számla nyomtatás"
        '
        'TételesListaNyomtatásToolStripMenuItem
        '
        Me.TételesListaNyomtatásToolStripMenuItem.Image = CType(resources.GetObject("TételesListaNyomtatásToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TételesListaNyomtatásToolStripMenuItem.Name = "TételesListaNyomtatásToolStripMenuItem"
        Me.TételesListaNyomtatásToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.TételesListaNyomtatásToolStripMenuItem.Text = "Vásárlási részletező nyomtatás"
        '
        'lbl_Torles
        '
        Me.lbl_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Torles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Torles.ForeColor = System.Drawing.Color.Green
        Me.lbl_Torles.Location = New System.Drawing.Point(1241, 456)
        Me.lbl_Torles.Name = "lbl_Torles"
        Me.lbl_Torles.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Torles.TabIndex = 36
        Me.lbl_Torles.Text = "F8"
        Me.lbl_Torles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmnu_Ugyfel
        '
        Me.cmnu_Ugyfel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MásikÜgyfélVálasztásaToolStripMenuItem, Me.KiválasztásMegszüntetéseToolStripMenuItem})
        Me.cmnu_Ugyfel.Name = "cmnu_Ugyfel"
        Me.cmnu_Ugyfel.Size = New System.Drawing.Size(213, 48)
        '
        'MásikÜgyfélVálasztásaToolStripMenuItem
        '
        Me.MásikÜgyfélVálasztásaToolStripMenuItem.Name = "MásikÜgyfélVálasztásaToolStripMenuItem"
        Me.MásikÜgyfélVálasztásaToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.MásikÜgyfélVálasztásaToolStripMenuItem.Text = "Másik ügyfél választása"
        '
        'KiválasztásMegszüntetéseToolStripMenuItem
        '
        Me.KiválasztásMegszüntetéseToolStripMenuItem.Name = "KiválasztásMegszüntetéseToolStripMenuItem"
        Me.KiválasztásMegszüntetéseToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.KiválasztásMegszüntetéseToolStripMenuItem.Text = "Kiválasztás megszüntetése"
        '
        'cmnu_TetelekFelvitele
        '
        Me.cmnu_TetelekFelvitele.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BejövőRendelésbőlToolStripMenuItem})
        Me.cmnu_TetelekFelvitele.Name = "cmnu_TetelekFelvitele"
        Me.cmnu_TetelekFelvitele.Size = New System.Drawing.Size(175, 26)
        '
        'BejövőRendelésbőlToolStripMenuItem
        '
        Me.BejövőRendelésbőlToolStripMenuItem.Name = "BejövőRendelésbőlToolStripMenuItem"
        Me.BejövőRendelésbőlToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.BejövőRendelésbőlToolStripMenuItem.Text = "Bejövő rendelésből"
        '
        'pnl_Munkaterulet
        '
        Me.pnl_Munkaterulet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_Munkaterulet.Controls.Add(Me.cmd_Megsem)
        Me.pnl_Munkaterulet.Controls.Add(Me.lbl_Torles)
        Me.pnl_Munkaterulet.Controls.Add(Me.lbl_PosRogzit)
        Me.pnl_Munkaterulet.Controls.Add(Me.cmd_PalackVisszavaltas)
        Me.pnl_Munkaterulet.Controls.Add(Me.cmd_SzamlaNyomtatasa)
        Me.pnl_Munkaterulet.Controls.Add(Me.grp_Tetelek)
        Me.pnl_Munkaterulet.Controls.Add(Me.cmd_TetelekFelvitele)
        Me.pnl_Munkaterulet.Controls.Add(Me.cmd_tetelKeresese)
        Me.pnl_Munkaterulet.Controls.Add(Me.cmd_UgyfelKivalaszt)
        Me.pnl_Munkaterulet.Controls.Add(Me.Label4)
        Me.pnl_Munkaterulet.Controls.Add(Me.grp_PostetelFelvitel)
        Me.pnl_Munkaterulet.Controls.Add(Me.Label1)
        Me.pnl_Munkaterulet.Controls.Add(Me.cmd_ArModositas)
        Me.pnl_Munkaterulet.Controls.Add(Me.lbl_tetelKeresese)
        Me.pnl_Munkaterulet.Controls.Add(Me.cmd_PosRogzit)
        Me.pnl_Munkaterulet.Controls.Add(Me.cmd_EgyTetelTorlese)
        Me.pnl_Munkaterulet.Location = New System.Drawing.Point(0, 136)
        Me.pnl_Munkaterulet.Name = "pnl_Munkaterulet"
        Me.pnl_Munkaterulet.Size = New System.Drawing.Size(1560, 472)
        Me.pnl_Munkaterulet.TabIndex = 6
        '
        'lbl_FolytatasEscvel
        '
        Me.lbl_FolytatasEscvel.AutoSize = True
        Me.lbl_FolytatasEscvel.Location = New System.Drawing.Point(16, 80)
        Me.lbl_FolytatasEscvel.Name = "lbl_FolytatasEscvel"
        Me.lbl_FolytatasEscvel.Size = New System.Drawing.Size(273, 16)
        Me.lbl_FolytatasEscvel.TabIndex = 4
        Me.lbl_FolytatasEscvel.Text = "A folytatáshoz nyomja meg az ESC billentyűt!"
        Me.lbl_FolytatasEscvel.Visible = False
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_datagridview1.Location = New System.Drawing.Point(3, 18)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1538, 347)
        Me.Usr_datagridview1.TabIndex = 0
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'frm_k_PultosEladasPenztargeppel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1557, 635)
        Me.Controls.Add(Me.pnl_Munkaterulet)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.Name = "frm_k_PultosEladasPenztargeppel"
        Me.ShowInTaskbar = False
        Me.Text = "usr_da"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgrd_AfaOsszesito, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Hiba.ResumeLayout(False)
        Me.pnl_Hiba.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Tetelek.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.nud_KedvezmenySzazalek, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_PostetelFelvitel.ResumeLayout(False)
        Me.grp_PostetelFelvitel.PerformLayout()
        CType(Me.nud_PosMennyiseg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnu_Nyomtatas.ResumeLayout(False)
        Me.cmnu_Ugyfel.ResumeLayout(False)
        Me.cmnu_TetelekFelvitele.ResumeLayout(False)
        Me.pnl_Munkaterulet.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
