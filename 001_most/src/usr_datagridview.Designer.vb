Partial Class usr_datagridview
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usr_datagridview))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_EgyelFel = New System.Windows.Forms.Button()
        Me.cmd_EgyelLe = New System.Windows.Forms.Button()
        Me.txt_MezonevKereses = New System.Windows.Forms.TextBox()
        Me.cmd_MezonevkeresesEleje = New System.Windows.Forms.Button()
        Me.cmd_MezonevkeresesVege = New System.Windows.Forms.Button()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tscmd_FontBeallitas = New System.Windows.Forms.ToolStripButton()
        Me.cmd_MezokKivalasztasa = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmd_EgyediMezokKezelese = New System.Windows.Forms.ToolStripButton()
        Me.cmd_Save = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.txt_Atlag = New System.Windows.Forms.ToolStripTextBox()
        Me.txt_Osszeg = New System.Windows.Forms.ToolStripTextBox()
        Me.txt_Darab = New System.Windows.Forms.ToolStripTextBox()
        Me.cmd_Nyomtat = New System.Windows.Forms.ToolStripButton()
        Me.cmd_WeblinkKapcsolat = New System.Windows.Forms.ToolStripButton()
        Me.cmd_SorTorlese = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslbl_Idomeres = New System.Windows.Forms.ToolStripLabel()
        Me.cmd_UgyfelAdatlap = New System.Windows.Forms.ToolStripButton()
        Me.cmd_TetelAdatlap = New System.Windows.Forms.ToolStripButton()
        Me.cmd_TetelKeszletMutat = New System.Windows.Forms.ToolStripButton()
        Me.cmd_TetelFoglalRendel = New System.Windows.Forms.ToolStripButton()
        Me.cmd_ArTortenet = New System.Windows.Forms.ToolStripButton()
        Me.cmd_Tortenet = New System.Windows.Forms.ToolStripButton()
        Me.cmd_TetelVonalkodNyomtatas = New System.Windows.Forms.ToolStripButton()
        Me.cmd_EmailKuldes = New System.Windows.Forms.ToolStripButton()
        Me.cmd_BizonylatMegtekint = New System.Windows.Forms.ToolStripButton()
        Me.cmd_UgyfelOsszesBizonylata = New System.Windows.Forms.ToolStripButton()
        Me.cmd_RaktarBizonylatMegtekinteseNyomtatasa = New System.Windows.Forms.ToolStripButton()
        Me.cmd_KeskenyBizonylatSablonNyomtatas = New System.Windows.Forms.ToolStripButton()
        Me.cmd_DokuKitoltoValaszt = New System.Windows.Forms.ToolStripButton()
        Me.cmd_FutarFeladas = New System.Windows.Forms.ToolStripButton()
        Me.prg_Export = New System.Windows.Forms.ToolStripProgressBar()
        Me.cmd_SqlFejlesztesben = New System.Windows.Forms.ToolStripButton()
        Me.pnl_OszlopBeallitasok = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.KijelölésFordításaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖsszesKijelöléseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsb_Mentes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.EredetiMéretToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EredetiSorrendToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.tmr_Szures = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.txt_Szures = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tscmd_CikkszamEloUtotagElvalasztoSzures = New System.Windows.Forms.ToolStripButton()
        Me.cmd_KeresesFel = New System.Windows.Forms.ToolStripButton()
        Me.txt_Kereses = New System.Windows.Forms.ToolStripTextBox()
        Me.cmd_KeresesLe = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmb_MegjelenitettSorokSzama = New System.Windows.Forms.ToolStripComboBox()
        Me.txt_MindosszesenrekordTablaban = New System.Windows.Forms.ToolStripTextBox()
        Me.txt_SzuresnekMegfeleloSorokSzama = New System.Windows.Forms.ToolStripTextBox()
        Me.cmd_Frissit = New System.Windows.Forms.ToolStripButton()
        Me.tsl_info = New System.Windows.Forms.ToolStripLabel()
        Me.txt_Szinminta = New System.Windows.Forms.TextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pnl_AdatfeltoltesFolyamatban = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.lbl_MegNincsfeltoltve = New System.Windows.Forms.Label()
        Me.ts_Sum = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txt_SumMinta = New System.Windows.Forms.TextBox()
        Me.cmnu_OszlopFejlecre = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OszlopKijelöléseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CímMásolásaVágóasztalraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OszlopElrejtéseATáblázatbanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.OszlopKereséseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu_EgyediMezo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EgyediMezőkÉrtékeiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.EgyediMezőkSzerkezeteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu_DokuKitoltoValaszt = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.cmnu_RaktarBizonylatNyomtatas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RaktárbzonylatTételesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RaktárbizonylatÉrtékkelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PolchelySzerintiListaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_OszlopBeallitasok.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_AdatfeltoltesFolyamatban.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ts_Sum.SuspendLayout()
        Me.cmnu_OszlopFejlecre.SuspendLayout()
        Me.cmnu_EgyediMezo.SuspendLayout()
        Me.cmnu_DokuKitoltoValaszt.SuspendLayout()
        Me.cmnu_RaktarBizonylatNyomtatas.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'cmd_EgyelFel
        '
        Me.cmd_EgyelFel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_EgyelFel.Image = CType(resources.GetObject("cmd_EgyelFel.Image"), System.Drawing.Image)
        Me.cmd_EgyelFel.Location = New System.Drawing.Point(389, 64)
        Me.cmd_EgyelFel.Name = "cmd_EgyelFel"
        Me.cmd_EgyelFel.Size = New System.Drawing.Size(40, 40)
        Me.cmd_EgyelFel.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmd_EgyelFel, "Oszlop megjelenítése egyel előbbre.")
        Me.cmd_EgyelFel.UseVisualStyleBackColor = True
        '
        'cmd_EgyelLe
        '
        Me.cmd_EgyelLe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_EgyelLe.Image = CType(resources.GetObject("cmd_EgyelLe.Image"), System.Drawing.Image)
        Me.cmd_EgyelLe.Location = New System.Drawing.Point(389, 445)
        Me.cmd_EgyelLe.Name = "cmd_EgyelLe"
        Me.cmd_EgyelLe.Size = New System.Drawing.Size(40, 40)
        Me.cmd_EgyelLe.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmd_EgyelLe, "Oszlop megjelenítése egyel hátrább.")
        Me.cmd_EgyelLe.UseVisualStyleBackColor = True
        '
        'txt_MezonevKereses
        '
        Me.txt_MezonevKereses.Location = New System.Drawing.Point(32, 32)
        Me.txt_MezonevKereses.MaxLength = 50
        Me.txt_MezonevKereses.Name = "txt_MezonevKereses"
        Me.txt_MezonevKereses.Size = New System.Drawing.Size(160, 20)
        Me.txt_MezonevKereses.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txt_MezonevKereses, "Mezőnév keresése a listában.")
        '
        'cmd_MezonevkeresesEleje
        '
        Me.cmd_MezonevkeresesEleje.Image = CType(resources.GetObject("cmd_MezonevkeresesEleje.Image"), System.Drawing.Image)
        Me.cmd_MezonevkeresesEleje.Location = New System.Drawing.Point(8, 32)
        Me.cmd_MezonevkeresesEleje.Name = "cmd_MezonevkeresesEleje"
        Me.cmd_MezonevkeresesEleje.Size = New System.Drawing.Size(20, 20)
        Me.cmd_MezonevkeresesEleje.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmd_MezonevkeresesEleje, "Keresés az eleje felé [Shift+Enter]")
        Me.cmd_MezonevkeresesEleje.UseVisualStyleBackColor = True
        '
        'cmd_MezonevkeresesVege
        '
        Me.cmd_MezonevkeresesVege.Image = CType(resources.GetObject("cmd_MezonevkeresesVege.Image"), System.Drawing.Image)
        Me.cmd_MezonevkeresesVege.Location = New System.Drawing.Point(200, 32)
        Me.cmd_MezonevkeresesVege.Name = "cmd_MezonevkeresesVege"
        Me.cmd_MezonevkeresesVege.Size = New System.Drawing.Size(20, 20)
        Me.cmd_MezonevkeresesVege.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmd_MezonevkeresesVege, "Keresés a vége felé [Enter]")
        Me.cmd_MezonevkeresesVege.UseVisualStyleBackColor = True
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.AutoSize = False
        Me.BindingNavigator1.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator1.BindingSource = Me.BindingSource1
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.tscmd_FontBeallitas, Me.cmd_MezokKivalasztasa, Me.ToolStripSeparator3, Me.cmd_EgyediMezokKezelese, Me.cmd_Save, Me.ToolStripSeparator4, Me.txt_Atlag, Me.txt_Osszeg, Me.txt_Darab, Me.cmd_Nyomtat, Me.cmd_WeblinkKapcsolat, Me.cmd_SorTorlese, Me.ToolStripSeparator5, Me.tslbl_Idomeres, Me.cmd_UgyfelAdatlap, Me.cmd_TetelAdatlap, Me.cmd_TetelKeszletMutat, Me.cmd_TetelFoglalRendel, Me.cmd_ArTortenet, Me.cmd_Tortenet, Me.cmd_TetelVonalkodNyomtatas, Me.cmd_EmailKuldes, Me.cmd_BizonylatMegtekint, Me.cmd_UgyfelOsszesBizonylata, Me.cmd_RaktarBizonylatMegtekinteseNyomtatasa, Me.cmd_KeskenyBizonylatSablonNyomtatas, Me.cmd_DokuKitoltoValaszt, Me.cmd_FutarFeladas, Me.prg_Export, Me.cmd_SqlFejlesztesben})
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 714)
        Me.BindingNavigator1.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigator1.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigator1.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigator1.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator1.Size = New System.Drawing.Size(1449, 25)
        Me.BindingNavigator1.TabIndex = 4
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Összes sorok száma."
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "Első"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "Előző"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Aktuális pozíció"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "Következő"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "Utolsó"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tscmd_FontBeallitas
        '
        Me.tscmd_FontBeallitas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tscmd_FontBeallitas.Image = CType(resources.GetObject("tscmd_FontBeallitas.Image"), System.Drawing.Image)
        Me.tscmd_FontBeallitas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tscmd_FontBeallitas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tscmd_FontBeallitas.Name = "tscmd_FontBeallitas"
        Me.tscmd_FontBeallitas.Size = New System.Drawing.Size(23, 22)
        Me.tscmd_FontBeallitas.Text = "Táblázat betűtípus beállítása."
        '
        'cmd_MezokKivalasztasa
        '
        Me.cmd_MezokKivalasztasa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_MezokKivalasztasa.Image = CType(resources.GetObject("cmd_MezokKivalasztasa.Image"), System.Drawing.Image)
        Me.cmd_MezokKivalasztasa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmd_MezokKivalasztasa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_MezokKivalasztasa.Name = "cmd_MezokKivalasztasa"
        Me.cmd_MezokKivalasztasa.Size = New System.Drawing.Size(23, 22)
        Me.cmd_MezokKivalasztasa.Text = "Oszlopk be/ki kapcsolása és sorrendjük beállítása."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'cmd_EgyediMezokKezelese
        '
        Me.cmd_EgyediMezokKezelese.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_EgyediMezokKezelese.Image = CType(resources.GetObject("cmd_EgyediMezokKezelese.Image"), System.Drawing.Image)
        Me.cmd_EgyediMezokKezelese.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_EgyediMezokKezelese.Name = "cmd_EgyediMezokKezelese"
        Me.cmd_EgyediMezokKezelese.Size = New System.Drawing.Size(23, 22)
        Me.cmd_EgyediMezokKezelese.Text = "ToolStripButton2"
        Me.cmd_EgyediMezokKezelese.ToolTipText = "Egyedi adatmezők kezelése"
        '
        'cmd_Save
        '
        Me.cmd_Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_Save.Image = CType(resources.GetObject("cmd_Save.Image"), System.Drawing.Image)
        Me.cmd_Save.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmd_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_Save.Name = "cmd_Save"
        Me.cmd_Save.Size = New System.Drawing.Size(23, 22)
        Me.cmd_Save.Text = "Táblázat mentése Excel vagy szöveges fájlba."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'txt_Atlag
        '
        Me.txt_Atlag.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.txt_Atlag.AutoSize = False
        Me.txt_Atlag.Name = "txt_Atlag"
        Me.txt_Atlag.ReadOnly = True
        Me.txt_Atlag.Size = New System.Drawing.Size(100, 25)
        Me.txt_Atlag.Text = "x̄ 0"
        Me.txt_Atlag.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_Atlag.ToolTipText = "Kijelölt cellák átlaga."
        '
        'txt_Osszeg
        '
        Me.txt_Osszeg.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.txt_Osszeg.AutoSize = False
        Me.txt_Osszeg.Name = "txt_Osszeg"
        Me.txt_Osszeg.ReadOnly = True
        Me.txt_Osszeg.Size = New System.Drawing.Size(100, 25)
        Me.txt_Osszeg.Text = "Σ 0"
        Me.txt_Osszeg.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_Osszeg.ToolTipText = "Kijelölt cellák összege."
        '
        'txt_Darab
        '
        Me.txt_Darab.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.txt_Darab.AutoSize = False
        Me.txt_Darab.Name = "txt_Darab"
        Me.txt_Darab.ReadOnly = True
        Me.txt_Darab.Size = New System.Drawing.Size(100, 25)
        Me.txt_Darab.Text = " n 0"
        Me.txt_Darab.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_Darab.ToolTipText = "Kijelölt cellák száma."
        '
        'cmd_Nyomtat
        '
        Me.cmd_Nyomtat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_Nyomtat.Image = CType(resources.GetObject("cmd_Nyomtat.Image"), System.Drawing.Image)
        Me.cmd_Nyomtat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_Nyomtat.Name = "cmd_Nyomtat"
        Me.cmd_Nyomtat.Size = New System.Drawing.Size(23, 22)
        Me.cmd_Nyomtat.ToolTipText = "Táblázat nyomtatása."
        '
        'cmd_WeblinkKapcsolat
        '
        Me.cmd_WeblinkKapcsolat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_WeblinkKapcsolat.Image = CType(resources.GetObject("cmd_WeblinkKapcsolat.Image"), System.Drawing.Image)
        Me.cmd_WeblinkKapcsolat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_WeblinkKapcsolat.Name = "cmd_WeblinkKapcsolat"
        Me.cmd_WeblinkKapcsolat.Size = New System.Drawing.Size(23, 22)
        Me.cmd_WeblinkKapcsolat.Text = "Weblink kapcsolatok"
        '
        'cmd_SorTorlese
        '
        Me.cmd_SorTorlese.Image = CType(resources.GetObject("cmd_SorTorlese.Image"), System.Drawing.Image)
        Me.cmd_SorTorlese.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmd_SorTorlese.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_SorTorlese.Name = "cmd_SorTorlese"
        Me.cmd_SorTorlese.Size = New System.Drawing.Size(57, 22)
        Me.cmd_SorTorlese.Text = "Törlés"
        Me.cmd_SorTorlese.ToolTipText = "Kijelölt sorok törlése."
        Me.cmd_SorTorlese.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tslbl_Idomeres
        '
        Me.tslbl_Idomeres.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tslbl_Idomeres.Image = CType(resources.GetObject("tslbl_Idomeres.Image"), System.Drawing.Image)
        Me.tslbl_Idomeres.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tslbl_Idomeres.Name = "tslbl_Idomeres"
        Me.tslbl_Idomeres.Size = New System.Drawing.Size(44, 22)
        Me.tslbl_Idomeres.Text = "0.00"
        Me.tslbl_Idomeres.ToolTipText = "Adatfeltöltéshez szükséges idő mp-ben."
        '
        'cmd_UgyfelAdatlap
        '
        Me.cmd_UgyfelAdatlap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_UgyfelAdatlap.Enabled = False
        Me.cmd_UgyfelAdatlap.Image = CType(resources.GetObject("cmd_UgyfelAdatlap.Image"), System.Drawing.Image)
        Me.cmd_UgyfelAdatlap.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_UgyfelAdatlap.Name = "cmd_UgyfelAdatlap"
        Me.cmd_UgyfelAdatlap.Size = New System.Drawing.Size(23, 22)
        Me.cmd_UgyfelAdatlap.Text = "ToolStripButton2"
        Me.cmd_UgyfelAdatlap.ToolTipText = "Ügyfél adatlap (Ctrl+U)"
        '
        'cmd_TetelAdatlap
        '
        Me.cmd_TetelAdatlap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_TetelAdatlap.Enabled = False
        Me.cmd_TetelAdatlap.Image = CType(resources.GetObject("cmd_TetelAdatlap.Image"), System.Drawing.Image)
        Me.cmd_TetelAdatlap.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_TetelAdatlap.Name = "cmd_TetelAdatlap"
        Me.cmd_TetelAdatlap.Size = New System.Drawing.Size(23, 22)
        Me.cmd_TetelAdatlap.Text = "ToolStripButton2"
        Me.cmd_TetelAdatlap.ToolTipText = "Tétel adatlap (Ctrl+T)"
        '
        'cmd_TetelKeszletMutat
        '
        Me.cmd_TetelKeszletMutat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_TetelKeszletMutat.Enabled = False
        Me.cmd_TetelKeszletMutat.Image = CType(resources.GetObject("cmd_TetelKeszletMutat.Image"), System.Drawing.Image)
        Me.cmd_TetelKeszletMutat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_TetelKeszletMutat.Name = "cmd_TetelKeszletMutat"
        Me.cmd_TetelKeszletMutat.Size = New System.Drawing.Size(23, 22)
        Me.cmd_TetelKeszletMutat.ToolTipText = "Tételek készlet adatainak megtekintése (Ctrl+K)"
        '
        'cmd_TetelFoglalRendel
        '
        Me.cmd_TetelFoglalRendel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_TetelFoglalRendel.Enabled = False
        Me.cmd_TetelFoglalRendel.Image = CType(resources.GetObject("cmd_TetelFoglalRendel.Image"), System.Drawing.Image)
        Me.cmd_TetelFoglalRendel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_TetelFoglalRendel.Name = "cmd_TetelFoglalRendel"
        Me.cmd_TetelFoglalRendel.Size = New System.Drawing.Size(23, 22)
        Me.cmd_TetelFoglalRendel.ToolTipText = "Tétel foglalása és/vagy rendelése."
        '
        'cmd_ArTortenet
        '
        Me.cmd_ArTortenet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_ArTortenet.Enabled = False
        Me.cmd_ArTortenet.Image = CType(resources.GetObject("cmd_ArTortenet.Image"), System.Drawing.Image)
        Me.cmd_ArTortenet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_ArTortenet.Name = "cmd_ArTortenet"
        Me.cmd_ArTortenet.Size = New System.Drawing.Size(23, 22)
        Me.cmd_ArTortenet.ToolTipText = "Tétel eladási nettó egységár története."
        '
        'cmd_Tortenet
        '
        Me.cmd_Tortenet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_Tortenet.Enabled = False
        Me.cmd_Tortenet.Image = CType(resources.GetObject("cmd_Tortenet.Image"), System.Drawing.Image)
        Me.cmd_Tortenet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_Tortenet.Name = "cmd_Tortenet"
        Me.cmd_Tortenet.Size = New System.Drawing.Size(23, 22)
        Me.cmd_Tortenet.ToolTipText = "Tétel raktár mozgás története."
        '
        'cmd_TetelVonalkodNyomtatas
        '
        Me.cmd_TetelVonalkodNyomtatas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_TetelVonalkodNyomtatas.Enabled = False
        Me.cmd_TetelVonalkodNyomtatas.Image = CType(resources.GetObject("cmd_TetelVonalkodNyomtatas.Image"), System.Drawing.Image)
        Me.cmd_TetelVonalkodNyomtatas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_TetelVonalkodNyomtatas.Name = "cmd_TetelVonalkodNyomtatas"
        Me.cmd_TetelVonalkodNyomtatas.Size = New System.Drawing.Size(23, 22)
        Me.cmd_TetelVonalkodNyomtatas.Text = "ToolStripButton2"
        Me.cmd_TetelVonalkodNyomtatas.ToolTipText = "Tétel vonalkód nyomtatás (Ctrl+B)"
        '
        'cmd_EmailKuldes
        '
        Me.cmd_EmailKuldes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_EmailKuldes.Enabled = False
        Me.cmd_EmailKuldes.Image = CType(resources.GetObject("cmd_EmailKuldes.Image"), System.Drawing.Image)
        Me.cmd_EmailKuldes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_EmailKuldes.Name = "cmd_EmailKuldes"
        Me.cmd_EmailKuldes.Size = New System.Drawing.Size(23, 22)
        Me.cmd_EmailKuldes.Text = "Email küldése egy vagy több ügyfélnek."
        '
        'cmd_BizonylatMegtekint
        '
        Me.cmd_BizonylatMegtekint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_BizonylatMegtekint.Enabled = False
        Me.cmd_BizonylatMegtekint.Image = CType(resources.GetObject("cmd_BizonylatMegtekint.Image"), System.Drawing.Image)
        Me.cmd_BizonylatMegtekint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_BizonylatMegtekint.Name = "cmd_BizonylatMegtekint"
        Me.cmd_BizonylatMegtekint.Size = New System.Drawing.Size(23, 22)
        Me.cmd_BizonylatMegtekint.Text = "Bizonylat megtekintése."
        '
        'cmd_UgyfelOsszesBizonylata
        '
        Me.cmd_UgyfelOsszesBizonylata.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_UgyfelOsszesBizonylata.Enabled = False
        Me.cmd_UgyfelOsszesBizonylata.Image = CType(resources.GetObject("cmd_UgyfelOsszesBizonylata.Image"), System.Drawing.Image)
        Me.cmd_UgyfelOsszesBizonylata.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_UgyfelOsszesBizonylata.Name = "cmd_UgyfelOsszesBizonylata"
        Me.cmd_UgyfelOsszesBizonylata.Size = New System.Drawing.Size(23, 22)
        Me.cmd_UgyfelOsszesBizonylata.Text = "Ügyfél összes bizonylata."
        '
        'cmd_RaktarBizonylatMegtekinteseNyomtatasa
        '
        Me.cmd_RaktarBizonylatMegtekinteseNyomtatasa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_RaktarBizonylatMegtekinteseNyomtatasa.Enabled = False
        Me.cmd_RaktarBizonylatMegtekinteseNyomtatasa.Image = CType(resources.GetObject("cmd_RaktarBizonylatMegtekinteseNyomtatasa.Image"), System.Drawing.Image)
        Me.cmd_RaktarBizonylatMegtekinteseNyomtatasa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_RaktarBizonylatMegtekinteseNyomtatasa.Name = "cmd_RaktarBizonylatMegtekinteseNyomtatasa"
        Me.cmd_RaktarBizonylatMegtekinteseNyomtatasa.Size = New System.Drawing.Size(23, 22)
        Me.cmd_RaktarBizonylatMegtekinteseNyomtatasa.Text = "Ügyfél összes bizonylata."
        '
        'cmd_KeskenyBizonylatSablonNyomtatas
        '
        Me.cmd_KeskenyBizonylatSablonNyomtatas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_KeskenyBizonylatSablonNyomtatas.Enabled = False
        Me.cmd_KeskenyBizonylatSablonNyomtatas.Image = CType(resources.GetObject("cmd_KeskenyBizonylatSablonNyomtatas.Image"), System.Drawing.Image)
        Me.cmd_KeskenyBizonylatSablonNyomtatas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_KeskenyBizonylatSablonNyomtatas.Name = "cmd_KeskenyBizonylatSablonNyomtatas"
        Me.cmd_KeskenyBizonylatSablonNyomtatas.Size = New System.Drawing.Size(23, 22)
        Me.cmd_KeskenyBizonylatSablonNyomtatas.ToolTipText = "Keskeny bizonylat nyomtatása sablon alapján"
        '
        'cmd_DokuKitoltoValaszt
        '
        Me.cmd_DokuKitoltoValaszt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_DokuKitoltoValaszt.Enabled = False
        Me.cmd_DokuKitoltoValaszt.Image = CType(resources.GetObject("cmd_DokuKitoltoValaszt.Image"), System.Drawing.Image)
        Me.cmd_DokuKitoltoValaszt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_DokuKitoltoValaszt.Name = "cmd_DokuKitoltoValaszt"
        Me.cmd_DokuKitoltoValaszt.Size = New System.Drawing.Size(23, 22)
        Me.cmd_DokuKitoltoValaszt.Text = "ToolStripButton2"
        Me.cmd_DokuKitoltoValaszt.ToolTipText = "Dokumentumkitöltő sablon dokumentumai"
        '
        'cmd_FutarFeladas
        '
        Me.cmd_FutarFeladas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_FutarFeladas.Enabled = False
        Me.cmd_FutarFeladas.Image = CType(resources.GetObject("cmd_FutarFeladas.Image"), System.Drawing.Image)
        Me.cmd_FutarFeladas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_FutarFeladas.Name = "cmd_FutarFeladas"
        Me.cmd_FutarFeladas.Size = New System.Drawing.Size(23, 22)
        Me.cmd_FutarFeladas.Text = "ToolStripButton2"
        Me.cmd_FutarFeladas.ToolTipText = "Bizonylat adatai alapján csomagfeladás futárcég felé."
        '
        'prg_Export
        '
        Me.prg_Export.Name = "prg_Export"
        Me.prg_Export.Size = New System.Drawing.Size(100, 22)
        '
        'cmd_SqlFejlesztesben
        '
        Me.cmd_SqlFejlesztesben.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmd_SqlFejlesztesben.Image = CType(resources.GetObject("cmd_SqlFejlesztesben.Image"), System.Drawing.Image)
        Me.cmd_SqlFejlesztesben.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_SqlFejlesztesben.Name = "cmd_SqlFejlesztesben"
        Me.cmd_SqlFejlesztesben.Size = New System.Drawing.Size(32, 22)
        Me.cmd_SqlFejlesztesben.Text = "SQL"
        Me.cmd_SqlFejlesztesben.ToolTipText = "Megjeleníti a táblázat előállításához futtatott SQL parancsot (csak fejlesztésben" &
    ")"
        '
        'pnl_OszlopBeallitasok
        '
        Me.pnl_OszlopBeallitasok.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnl_OszlopBeallitasok.AutoScroll = True
        Me.pnl_OszlopBeallitasok.AutoScrollMinSize = New System.Drawing.Size(0, 300)
        Me.pnl_OszlopBeallitasok.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnl_OszlopBeallitasok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnl_OszlopBeallitasok.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl_OszlopBeallitasok.Controls.Add(Me.ToolStrip2)
        Me.pnl_OszlopBeallitasok.Controls.Add(Me.cmd_MezonevkeresesVege)
        Me.pnl_OszlopBeallitasok.Controls.Add(Me.cmd_MezonevkeresesEleje)
        Me.pnl_OszlopBeallitasok.Controls.Add(Me.txt_MezonevKereses)
        Me.pnl_OszlopBeallitasok.Controls.Add(Me.cmd_EgyelLe)
        Me.pnl_OszlopBeallitasok.Controls.Add(Me.cmd_EgyelFel)
        Me.pnl_OszlopBeallitasok.Controls.Add(Me.Label1)
        Me.pnl_OszlopBeallitasok.Controls.Add(Me.CheckedListBox1)
        Me.pnl_OszlopBeallitasok.Location = New System.Drawing.Point(354, 152)
        Me.pnl_OszlopBeallitasok.MinimumSize = New System.Drawing.Size(0, 200)
        Me.pnl_OszlopBeallitasok.Name = "pnl_OszlopBeallitasok"
        Me.pnl_OszlopBeallitasok.Size = New System.Drawing.Size(440, 528)
        Me.pnl_OszlopBeallitasok.TabIndex = 2
        Me.pnl_OszlopBeallitasok.Visible = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.tsb_Mentes, Me.ToolStripDropDownButton2, Me.ToolStripLabel2})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 499)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(436, 25)
        Me.ToolStrip2.TabIndex = 14
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KijelölésFordításaToolStripMenuItem, Me.ÖsszesKijelöléseToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(79, 22)
        Me.ToolStripDropDownButton1.Text = "Kijelölés"
        '
        'KijelölésFordításaToolStripMenuItem
        '
        Me.KijelölésFordításaToolStripMenuItem.Name = "KijelölésFordításaToolStripMenuItem"
        Me.KijelölésFordításaToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.KijelölésFordításaToolStripMenuItem.Text = "Kijelölés fordítása"
        '
        'ÖsszesKijelöléseToolStripMenuItem
        '
        Me.ÖsszesKijelöléseToolStripMenuItem.Name = "ÖsszesKijelöléseToolStripMenuItem"
        Me.ÖsszesKijelöléseToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.ÖsszesKijelöléseToolStripMenuItem.Text = "Összes kijelölése"
        '
        'tsb_Mentes
        '
        Me.tsb_Mentes.AccessibleRole = System.Windows.Forms.AccessibleRole.DropList
        Me.tsb_Mentes.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsb_Mentes.Image = CType(resources.GetObject("tsb_Mentes.Image"), System.Drawing.Image)
        Me.tsb_Mentes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Mentes.Name = "tsb_Mentes"
        Me.tsb_Mentes.Size = New System.Drawing.Size(66, 22)
        Me.tsb_Mentes.Text = "Mentés"
        Me.tsb_Mentes.ToolTipText = "Beállítások megőrzése."
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EredetiMéretToolStripMenuItem, Me.EredetiSorrendToolStripMenuItem})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(97, 22)
        Me.ToolStripDropDownButton2.Text = "Alaphelyzet"
        '
        'EredetiMéretToolStripMenuItem
        '
        Me.EredetiMéretToolStripMenuItem.Name = "EredetiMéretToolStripMenuItem"
        Me.EredetiMéretToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.EredetiMéretToolStripMenuItem.Text = "Eredeti méret"
        Me.EredetiMéretToolStripMenuItem.ToolTipText = "Minden az oszlop méretekkel kapcsolatos korábbi beállítás törlése és visszatérés " &
    "az eredeti állapotba."
        '
        'EredetiSorrendToolStripMenuItem
        '
        Me.EredetiSorrendToolStripMenuItem.Name = "EredetiSorrendToolStripMenuItem"
        Me.EredetiSorrendToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.EredetiSorrendToolStripMenuItem.Text = "Eredeti sorrend"
        Me.EredetiSorrendToolStripMenuItem.ToolTipText = "Minden a sorrenddel kapcsolatos korábbi beállítás törlése és visszatérés az eredet" &
    "i állapotba."
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel2.IsLink = True
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(35, 22)
        Me.ToolStripLabel2.Text = "Bezár"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(436, 24)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Szükséges oszlopok bejelölése"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(8, 64)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(373, 424)
        Me.CheckedListBox1.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Location = New System.Drawing.Point(0, 35)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.Size = New System.Drawing.Size(1449, 651)
        Me.DataGridView1.TabIndex = 3
        Me.DataGridView1.UseWaitCursor = True
        '
        'tmr_Szures
        '
        Me.tmr_Szures.Interval = 2000
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Enabled = False
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.txt_Szures, Me.ToolStripSeparator1, Me.tscmd_CikkszamEloUtotagElvalasztoSzures, Me.cmd_KeresesFel, Me.txt_Kereses, Me.cmd_KeresesLe, Me.ToolStripSeparator2, Me.cmb_MegjelenitettSorokSzama, Me.txt_MindosszesenrekordTablaban, Me.txt_SzuresnekMegfeleloSorokSzama, Me.cmd_Frissit, Me.tsl_info})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1449, 30)
        Me.ToolStrip1.TabIndex = 18
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 27)
        Me.ToolStripButton1.Text = "Szűrés beállítása."
        '
        'txt_Szures
        '
        Me.txt_Szures.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txt_Szures.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_Szures.ForeColor = System.Drawing.Color.CadetBlue
        Me.txt_Szures.MaxLength = 250
        Me.txt_Szures.Name = "txt_Szures"
        Me.txt_Szures.Size = New System.Drawing.Size(250, 30)
        Me.txt_Szures.TextBox.MinimumSize = New System.Drawing.Size(Me.txt_Szures.Width, 0)
        Me.txt_Szures.Text = "szűrés"
        Me.txt_Szures.ToolTipText = "Írja be ide azt az adatot amire szűkíteni szeretné a listát."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 30)
        '
        'tscmd_CikkszamEloUtotagElvalasztoSzures
        '
        Me.tscmd_CikkszamEloUtotagElvalasztoSzures.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tscmd_CikkszamEloUtotagElvalasztoSzures.Image = CType(resources.GetObject("tscmd_CikkszamEloUtotagElvalasztoSzures.Image"), System.Drawing.Image)
        Me.tscmd_CikkszamEloUtotagElvalasztoSzures.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tscmd_CikkszamEloUtotagElvalasztoSzures.Name = "tscmd_CikkszamEloUtotagElvalasztoSzures"
        Me.tscmd_CikkszamEloUtotagElvalasztoSzures.Size = New System.Drawing.Size(36, 27)
        Me.tscmd_CikkszamEloUtotagElvalasztoSzures.Text = "Cikkszám előtagra szűrés"
        Me.tscmd_CikkszamEloUtotagElvalasztoSzures.ToolTipText = "Aktuális sor cikkszám előtagra szűrés"
        Me.tscmd_CikkszamEloUtotagElvalasztoSzures.Visible = False
        '
        'cmd_KeresesFel
        '
        Me.cmd_KeresesFel.AutoSize = False
        Me.cmd_KeresesFel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_KeresesFel.Image = CType(resources.GetObject("cmd_KeresesFel.Image"), System.Drawing.Image)
        Me.cmd_KeresesFel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmd_KeresesFel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_KeresesFel.Name = "cmd_KeresesFel"
        Me.cmd_KeresesFel.Size = New System.Drawing.Size(32, 24)
        Me.cmd_KeresesFel.Text = "ToolStripButton2"
        Me.cmd_KeresesFel.ToolTipText = "Keresés a táblázat eleje felé."
        Me.cmd_KeresesFel.Visible = False
        '
        'txt_Kereses
        '
        Me.txt_Kereses.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_Kereses.ForeColor = System.Drawing.Color.CadetBlue
        Me.txt_Kereses.Name = "txt_Kereses"
        Me.txt_Kereses.Size = New System.Drawing.Size(250, 30)
        Me.txt_Kereses.TextBox.MinimumSize = New System.Drawing.Size(Me.txt_Kereses.Width, 0)
        Me.txt_Kereses.Text = "keresés"
        Me.txt_Kereses.Visible = False
        '
        'cmd_KeresesLe
        '
        Me.cmd_KeresesLe.AutoSize = False
        Me.cmd_KeresesLe.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_KeresesLe.Image = CType(resources.GetObject("cmd_KeresesLe.Image"), System.Drawing.Image)
        Me.cmd_KeresesLe.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmd_KeresesLe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_KeresesLe.Name = "cmd_KeresesLe"
        Me.cmd_KeresesLe.Size = New System.Drawing.Size(32, 24)
        Me.cmd_KeresesLe.Text = "ToolStripButton3"
        Me.cmd_KeresesLe.ToolTipText = "Keresés a táblázat vége felé."
        Me.cmd_KeresesLe.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 30)
        Me.ToolStripSeparator2.Visible = False
        '
        'cmb_MegjelenitettSorokSzama
        '
        Me.cmb_MegjelenitettSorokSzama.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_MegjelenitettSorokSzama.Name = "cmb_MegjelenitettSorokSzama"
        Me.cmb_MegjelenitettSorokSzama.Size = New System.Drawing.Size(121, 30)
        Me.cmb_MegjelenitettSorokSzama.ToolTipText = "Megjelenített sorok maximális száma."
        Me.cmb_MegjelenitettSorokSzama.Visible = False
        '
        'txt_MindosszesenrekordTablaban
        '
        Me.txt_MindosszesenrekordTablaban.Name = "txt_MindosszesenrekordTablaban"
        Me.txt_MindosszesenrekordTablaban.ReadOnly = True
        Me.txt_MindosszesenrekordTablaban.Size = New System.Drawing.Size(100, 30)
        Me.txt_MindosszesenrekordTablaban.Text = "0"
        Me.txt_MindosszesenrekordTablaban.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_MindosszesenrekordTablaban.ToolTipText = "Összes rekord az adatbázisban."
        Me.txt_MindosszesenrekordTablaban.Visible = False
        '
        'txt_SzuresnekMegfeleloSorokSzama
        '
        Me.txt_SzuresnekMegfeleloSorokSzama.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.txt_SzuresnekMegfeleloSorokSzama.Name = "txt_SzuresnekMegfeleloSorokSzama"
        Me.txt_SzuresnekMegfeleloSorokSzama.ReadOnly = True
        Me.txt_SzuresnekMegfeleloSorokSzama.Size = New System.Drawing.Size(100, 30)
        Me.txt_SzuresnekMegfeleloSorokSzama.Text = "0"
        Me.txt_SzuresnekMegfeleloSorokSzama.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_SzuresnekMegfeleloSorokSzama.ToolTipText = "Szűrésnek megfelelő sorok száma összesen."
        Me.txt_SzuresnekMegfeleloSorokSzama.Visible = False
        '
        'cmd_Frissit
        '
        Me.cmd_Frissit.AutoSize = False
        Me.cmd_Frissit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_Frissit.Image = CType(resources.GetObject("cmd_Frissit.Image"), System.Drawing.Image)
        Me.cmd_Frissit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmd_Frissit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_Frissit.Name = "cmd_Frissit"
        Me.cmd_Frissit.Padding = New System.Windows.Forms.Padding(2)
        Me.cmd_Frissit.Size = New System.Drawing.Size(36, 27)
        Me.cmd_Frissit.ToolTipText = "Adatok frissítése."
        '
        'tsl_info
        '
        Me.tsl_info.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsl_info.Image = CType(resources.GetObject("tsl_info.Image"), System.Drawing.Image)
        Me.tsl_info.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsl_info.Name = "tsl_info"
        Me.tsl_info.Size = New System.Drawing.Size(16, 27)
        Me.tsl_info.Visible = False
        '
        'txt_Szinminta
        '
        Me.txt_Szinminta.Location = New System.Drawing.Point(12, 60)
        Me.txt_Szinminta.Name = "txt_Szinminta"
        Me.txt_Szinminta.Size = New System.Drawing.Size(90, 20)
        Me.txt_Szinminta.TabIndex = 19
        Me.txt_Szinminta.Visible = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'pnl_AdatfeltoltesFolyamatban
        '
        Me.pnl_AdatfeltoltesFolyamatban.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnl_AdatfeltoltesFolyamatban.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_AdatfeltoltesFolyamatban.Controls.Add(Me.Label2)
        Me.pnl_AdatfeltoltesFolyamatban.Controls.Add(Me.PictureBox1)
        Me.pnl_AdatfeltoltesFolyamatban.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.pnl_AdatfeltoltesFolyamatban.Location = New System.Drawing.Point(792, 544)
        Me.pnl_AdatfeltoltesFolyamatban.Name = "pnl_AdatfeltoltesFolyamatban"
        Me.pnl_AdatfeltoltesFolyamatban.Size = New System.Drawing.Size(376, 56)
        Me.pnl_AdatfeltoltesFolyamatban.TabIndex = 20
        Me.pnl_AdatfeltoltesFolyamatban.Visible = False
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(48, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(326, 54)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Adatfeltöltés folyamatban, kérem várjon..."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.UseWaitCursor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 54)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'FontDialog1
        '
        Me.FontDialog1.AllowVerticalFonts = False
        Me.FontDialog1.ShowColor = True
        Me.FontDialog1.ShowEffects = False
        '
        'lbl_MegNincsfeltoltve
        '
        Me.lbl_MegNincsfeltoltve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_MegNincsfeltoltve.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lbl_MegNincsfeltoltve.Location = New System.Drawing.Point(608, 328)
        Me.lbl_MegNincsfeltoltve.Name = "lbl_MegNincsfeltoltve"
        Me.lbl_MegNincsfeltoltve.Padding = New System.Windows.Forms.Padding(10)
        Me.lbl_MegNincsfeltoltve.Size = New System.Drawing.Size(448, 120)
        Me.lbl_MegNincsfeltoltve.TabIndex = 21
        Me.lbl_MegNincsfeltoltve.Text = "Még nincs megjeleníthető adat..."
        Me.lbl_MegNincsfeltoltve.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ts_Sum
        '
        Me.ts_Sum.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ts_Sum.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1})
        Me.ts_Sum.Location = New System.Drawing.Point(0, 689)
        Me.ts_Sum.Name = "ts_Sum"
        Me.ts_Sum.Size = New System.Drawing.Size(1449, 25)
        Me.ts_Sum.TabIndex = 22
        Me.ts_Sum.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Image = CType(resources.GetObject("ToolStripLabel1.Image"), System.Drawing.Image)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(16, 22)
        '
        'txt_SumMinta
        '
        Me.txt_SumMinta.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txt_SumMinta.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.txt_SumMinta.Location = New System.Drawing.Point(824, 480)
        Me.txt_SumMinta.Name = "txt_SumMinta"
        Me.txt_SumMinta.Size = New System.Drawing.Size(112, 20)
        Me.txt_SumMinta.TabIndex = 23
        Me.txt_SumMinta.Text = "3.14"
        Me.txt_SumMinta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_SumMinta.Visible = False
        '
        'cmnu_OszlopFejlecre
        '
        Me.cmnu_OszlopFejlecre.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OszlopKijelöléseToolStripMenuItem, Me.CímMásolásaVágóasztalraToolStripMenuItem, Me.ToolStripMenuItem1, Me.OszlopElrejtéseATáblázatbanToolStripMenuItem, Me.ToolStripMenuItem2, Me.OszlopKereséseToolStripMenuItem})
        Me.cmnu_OszlopFejlecre.Name = "cmnu_OszlopFejlecre"
        Me.cmnu_OszlopFejlecre.Size = New System.Drawing.Size(230, 104)
        '
        'OszlopKijelöléseToolStripMenuItem
        '
        Me.OszlopKijelöléseToolStripMenuItem.Image = CType(resources.GetObject("OszlopKijelöléseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OszlopKijelöléseToolStripMenuItem.Name = "OszlopKijelöléseToolStripMenuItem"
        Me.OszlopKijelöléseToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.OszlopKijelöléseToolStripMenuItem.Text = "Oszlop kijelölése"
        '
        'CímMásolásaVágóasztalraToolStripMenuItem
        '
        Me.CímMásolásaVágóasztalraToolStripMenuItem.Name = "CímMásolásaVágóasztalraToolStripMenuItem"
        Me.CímMásolásaVágóasztalraToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.CímMásolásaVágóasztalraToolStripMenuItem.Text = "Cím másolása vágóasztalra"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(226, 6)
        '
        'OszlopElrejtéseATáblázatbanToolStripMenuItem
        '
        Me.OszlopElrejtéseATáblázatbanToolStripMenuItem.Image = CType(resources.GetObject("OszlopElrejtéseATáblázatbanToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OszlopElrejtéseATáblázatbanToolStripMenuItem.Name = "OszlopElrejtéseATáblázatbanToolStripMenuItem"
        Me.OszlopElrejtéseATáblázatbanToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.OszlopElrejtéseATáblázatbanToolStripMenuItem.Text = "Oszlop elrejtése a táblázatban"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(226, 6)
        '
        'OszlopKereséseToolStripMenuItem
        '
        Me.OszlopKereséseToolStripMenuItem.Name = "OszlopKereséseToolStripMenuItem"
        Me.OszlopKereséseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OszlopKereséseToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.OszlopKereséseToolStripMenuItem.Text = "Oszlop keresése"
        Me.OszlopKereséseToolStripMenuItem.ToolTipText = "Oszlop keresése cím alapján aktuális oszloptól jobba."
        '
        'cmnu_EgyediMezo
        '
        Me.cmnu_EgyediMezo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EgyediMezőkÉrtékeiToolStripMenuItem, Me.ToolStripMenuItem3, Me.EgyediMezőkSzerkezeteToolStripMenuItem})
        Me.cmnu_EgyediMezo.Name = "cmnu_EgyediMezo"
        Me.cmnu_EgyediMezo.Size = New System.Drawing.Size(204, 54)
        '
        'EgyediMezőkÉrtékeiToolStripMenuItem
        '
        Me.EgyediMezőkÉrtékeiToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.EgyediMezőkÉrtékeiToolStripMenuItem.Image = CType(resources.GetObject("EgyediMezőkÉrtékeiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EgyediMezőkÉrtékeiToolStripMenuItem.Name = "EgyediMezőkÉrtékeiToolStripMenuItem"
        Me.EgyediMezőkÉrtékeiToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.EgyediMezőkÉrtékeiToolStripMenuItem.Text = "Egyedi mezők értékei"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(200, 6)
        '
        'EgyediMezőkSzerkezeteToolStripMenuItem
        '
        Me.EgyediMezőkSzerkezeteToolStripMenuItem.Image = CType(resources.GetObject("EgyediMezőkSzerkezeteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EgyediMezőkSzerkezeteToolStripMenuItem.Name = "EgyediMezőkSzerkezeteToolStripMenuItem"
        Me.EgyediMezőkSzerkezeteToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.EgyediMezőkSzerkezeteToolStripMenuItem.Text = "Egyedi mezők szerkezete"
        '
        'cmnu_DokuKitoltoValaszt
        '
        Me.cmnu_DokuKitoltoValaszt.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBox1})
        Me.cmnu_DokuKitoltoValaszt.Name = "cmnu_DokuKitoltoValaszt"
        Me.cmnu_DokuKitoltoValaszt.Size = New System.Drawing.Size(161, 29)
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(100, 23)
        Me.ToolStripTextBox1.Text = "Ez hogy néz ki?"
        '
        'cmnu_RaktarBizonylatNyomtatas
        '
        Me.cmnu_RaktarBizonylatNyomtatas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RaktárbzonylatTételesToolStripMenuItem, Me.RaktárbizonylatÉrtékkelToolStripMenuItem, Me.PolchelySzerintiListaToolStripMenuItem})
        Me.cmnu_RaktarBizonylatNyomtatas.Name = "cms_Nyomtatas"
        Me.cmnu_RaktarBizonylatNyomtatas.Size = New System.Drawing.Size(200, 70)
        '
        'RaktárbzonylatTételesToolStripMenuItem
        '
        Me.RaktárbzonylatTételesToolStripMenuItem.Name = "RaktárbzonylatTételesToolStripMenuItem"
        Me.RaktárbzonylatTételesToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.RaktárbzonylatTételesToolStripMenuItem.Text = "Raktárbizonylat tételes"
        '
        'RaktárbizonylatÉrtékkelToolStripMenuItem
        '
        Me.RaktárbizonylatÉrtékkelToolStripMenuItem.Name = "RaktárbizonylatÉrtékkelToolStripMenuItem"
        Me.RaktárbizonylatÉrtékkelToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.RaktárbizonylatÉrtékkelToolStripMenuItem.Text = "Raktárbizonylat értékkel"
        '
        'PolchelySzerintiListaToolStripMenuItem
        '
        Me.PolchelySzerintiListaToolStripMenuItem.Name = "PolchelySzerintiListaToolStripMenuItem"
        Me.PolchelySzerintiListaToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.PolchelySzerintiListaToolStripMenuItem.Text = "Polchely szerinti lista"
        Me.PolchelySzerintiListaToolStripMenuItem.ToolTipText = "Leszedési vagy felpakolási lista polchelyek szerint."
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "PDF_24.png")
        '
        'usr_datagridview
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pnl_OszlopBeallitasok)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.txt_SumMinta)
        Me.Controls.Add(Me.ts_Sum)
        Me.Controls.Add(Me.lbl_MegNincsfeltoltve)
        Me.Controls.Add(Me.pnl_AdatfeltoltesFolyamatban)
        Me.Controls.Add(Me.txt_Szinminta)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.BindingNavigator1)
        Me.Name = "usr_datagridview"
        Me.Size = New System.Drawing.Size(1449, 739)
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_OszlopBeallitasok.ResumeLayout(False)
        Me.pnl_OszlopBeallitasok.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_AdatfeltoltesFolyamatban.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ts_Sum.ResumeLayout(False)
        Me.ts_Sum.PerformLayout()
        Me.cmnu_OszlopFejlecre.ResumeLayout(False)
        Me.cmnu_EgyediMezo.ResumeLayout(False)
        Me.cmnu_DokuKitoltoValaszt.ResumeLayout(False)
        Me.cmnu_DokuKitoltoValaszt.PerformLayout()
        Me.cmnu_RaktarBizonylatNyomtatas.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
