Partial Class frm_t_Torzskarbantarto
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_t_Torzskarbantarto))
        Me.cmd_Felvitel = New System.Windows.Forms.Button()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Modositas = New System.Windows.Forms.Button()
        Me.cmd_Torles = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Extra1 = New System.Windows.Forms.Button()
        Me.cmd_Import = New System.Windows.Forms.Button()
        Me.cmd_Extra2 = New System.Windows.Forms.Button()
        Me.cmd_Extra3 = New System.Windows.Forms.Button()
        Me.cmd_Extra5 = New System.Windows.Forms.Button()
        Me.cmnu_teteltorzsImportok = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TételekÉsSzolgáltatásokImportálásaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LétezőTételekÁrmezőinekMódosításaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeresztreferenciaCikkszámokImportálásaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MercedeszÁrlistaImportálásQuaviNixToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TermékRészletesLeírásánakImportálásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinimumKészletBeállításaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EgyediBeszállítóiÁrImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CarTruckVanBesorolásFeltöltéseXpartÁllománybólToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TételtörzsLetöltéseÉsvagyFrissítéseWebáruházbólToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HivatalosListaárImportálásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VonalkódokImportálásaLétezőTételekhezToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.chk_NemNullaEladásiArak = New System.Windows.Forms.CheckBox()
        Me.chk_MinimumKeszletBeallitva = New System.Windows.Forms.CheckBox()
        Me.lnk_OsszesTetelMinimumKeszletNullara = New System.Windows.Forms.LinkLabel()
        Me.lnk_tetelekInaktivalasa = New System.Windows.Forms.LinkLabel()
        Me.cmd_Extra4 = New System.Windows.Forms.Button()
        Me.lbl_Modositas = New System.Windows.Forms.Label()
        Me.lbl_Torles = New System.Windows.Forms.Label()
        Me.lbl_Felvitel = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmnu_BizonylatKitoltes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnu_VonalkodNyomtatas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SzűrésSzerintÖsszesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzűrésSzerintCsakGyorskódosTételekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TételtAzonosítóVonalkódokMegadásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.VonalkódCímkeNyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmd_Extra6 = New System.Windows.Forms.Button()
        Me.cmd_Extra7 = New System.Windows.Forms.Button()
        Me.grp_Szures = New System.Windows.Forms.GroupBox()
        Me.Usr_lbl_leiras = New most.usr_Info_label()
        Me.pnl_UgyfelSzerzodesSzuro = New System.Windows.Forms.Panel()
        Me.cmb_UgyfelSzerzodesDatumMezo = New System.Windows.Forms.ComboBox()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.Usr_LogikaiMezokSzureseGridben1 = New most.usr_LogikaiMezokSzureseGridben()
        Me.pnl_Pt_t_tetel_szures = New System.Windows.Forms.Panel()
        Me.cmb_DatumMezoSzureshez = New System.Windows.Forms.ComboBox()
        Me.Usr_DatumTolIg2 = New most.usr_DatumTolIg()
        Me.cmb_DuplikalttetelekSzurese = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.usrcmb_TetelCsoport = New most.usr_ComboKeresovel()
        Me.pnl_WebaruhazraSzures = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_Webaruhazak = New System.Windows.Forms.ComboBox()
        Me.pnl_BalOldaliGombok = New System.Windows.Forms.Panel()
        Me.lnk_Extra12 = New System.Windows.Forms.LinkLabel()
        Me.lnk_Extra11 = New System.Windows.Forms.LinkLabel()
        Me.cmd_Extra14 = New System.Windows.Forms.Button()
        Me.cmd_Extra13 = New System.Windows.Forms.Button()
        Me.cmd_Extra12 = New System.Windows.Forms.Button()
        Me.cmd_Extra11 = New System.Windows.Forms.Button()
        Me.cmd_Extra10 = New System.Windows.Forms.Button()
        Me.cmd_Extra9 = New System.Windows.Forms.Button()
        Me.cmd_Extra8 = New System.Windows.Forms.Button()
        Me.lnk_Extra2 = New System.Windows.Forms.LinkLabel()
        Me.cmnu_Arkezeles = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AkcióToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EgységesÁrváltoztatásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MennyiségiKedvezményToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu_WebaruhazIllesztesek = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TételekLetöltéseWebáruházbólToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TételMegnevezésekFeltöltéseWebáruházraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu_RaktarUrites = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.KiválasztottRaktárralKapcsolatosRészlegesTörlésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MindenRaktárraVonatkozóTörlésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RaktárKészleténekNulláraÁllításaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RaktárKészleténekÁtmozgatásaMásikRaktárbaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList16x16 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmnu_EDI = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PRICATKüldésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu_TeteltorzsAdatminoseg = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NemHasználtTételekTörléseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnu_teteltorzsImportok.SuspendLayout()
        Me.cmnu_VonalkodNyomtatas.SuspendLayout()
        Me.grp_Szures.SuspendLayout()
        Me.pnl_UgyfelSzerzodesSzuro.SuspendLayout()
        Me.pnl_Pt_t_tetel_szures.SuspendLayout()
        Me.pnl_WebaruhazraSzures.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_BalOldaliGombok.SuspendLayout()
        Me.cmnu_Arkezeles.SuspendLayout()
        Me.cmnu_WebaruhazIllesztesek.SuspendLayout()
        Me.cmnu_RaktarUrites.SuspendLayout()
        Me.cmnu_EDI.SuspendLayout()
        Me.cmnu_TeteltorzsAdatminoseg.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_Felvitel
        '
        Me.cmd_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Felvitel.Image = CType(resources.GetObject("cmd_Felvitel.Image"), System.Drawing.Image)
        Me.cmd_Felvitel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Felvitel.Location = New System.Drawing.Point(2046, 813)
        Me.cmd_Felvitel.Name = "cmd_Felvitel"
        Me.cmd_Felvitel.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Felvitel.TabIndex = 21
        Me.cmd_Felvitel.Tag = "lbl_Felvitel"
        Me.cmd_Felvitel.Text = "Felvitel"
        Me.cmd_Felvitel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Felvitel, "Új sor felvitele,  shift+katt másolása.")
        Me.cmd_Felvitel.UseVisualStyleBackColor = True
        Me.cmd_Felvitel.UseWaitCursor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(0, 0)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 18
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Ablak bezárása.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'cmd_Modositas
        '
        Me.cmd_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Modositas.Image = CType(resources.GetObject("cmd_Modositas.Image"), System.Drawing.Image)
        Me.cmd_Modositas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Modositas.Location = New System.Drawing.Point(2150, 813)
        Me.cmd_Modositas.Name = "cmd_Modositas"
        Me.cmd_Modositas.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Modositas.TabIndex = 22
        Me.cmd_Modositas.Tag = "lbl_Modositas"
        Me.cmd_Modositas.Text = "Módosítás"
        Me.cmd_Modositas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Modositas, "Aktuális sor módosítása.")
        Me.cmd_Modositas.UseVisualStyleBackColor = True
        Me.cmd_Modositas.UseWaitCursor = True
        '
        'cmd_Torles
        '
        Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torles.Image = CType(resources.GetObject("cmd_Torles.Image"), System.Drawing.Image)
        Me.cmd_Torles.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Torles.Location = New System.Drawing.Point(2254, 813)
        Me.cmd_Torles.Name = "cmd_Torles"
        Me.cmd_Torles.Size = New System.Drawing.Size(96, 66)
        Me.cmd_Torles.TabIndex = 23
        Me.cmd_Torles.Tag = "lbl_Torles"
        Me.cmd_Torles.Text = "Törlés"
        Me.cmd_Torles.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Torles, "Kijelölt sorok törlése.")
        Me.cmd_Torles.UseVisualStyleBackColor = True
        Me.cmd_Torles.UseWaitCursor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cmd_Extra1
        '
        Me.cmd_Extra1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Extra1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Extra1.Location = New System.Drawing.Point(208, 0)
        Me.cmd_Extra1.Name = "cmd_Extra1"
        Me.cmd_Extra1.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Extra1.TabIndex = 20
        Me.cmd_Extra1.Tag = "Label4"
        Me.cmd_Extra1.Text = "Extra1"
        Me.cmd_Extra1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Extra1, "Ablak bezárása.")
        Me.cmd_Extra1.UseVisualStyleBackColor = True
        Me.cmd_Extra1.UseWaitCursor = True
        Me.cmd_Extra1.Visible = False
        '
        'cmd_Import
        '
        Me.cmd_Import.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Import.Image = CType(resources.GetObject("cmd_Import.Image"), System.Drawing.Image)
        Me.cmd_Import.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Import.Location = New System.Drawing.Point(104, 0)
        Me.cmd_Import.Name = "cmd_Import"
        Me.cmd_Import.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Import.TabIndex = 19
        Me.cmd_Import.Tag = "lbl_Import"
        Me.cmd_Import.Text = "&Import"
        Me.cmd_Import.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Import, "Adatok importálása tabulátorral tagolt szöveges fájlból.")
        Me.cmd_Import.UseVisualStyleBackColor = True
        Me.cmd_Import.UseWaitCursor = True
        '
        'cmd_Extra2
        '
        Me.cmd_Extra2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Extra2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Extra2.Location = New System.Drawing.Point(312, 0)
        Me.cmd_Extra2.Name = "cmd_Extra2"
        Me.cmd_Extra2.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Extra2.TabIndex = 36
        Me.cmd_Extra2.Tag = "lnk_Extra2"
        Me.cmd_Extra2.Text = "Extra2"
        Me.cmd_Extra2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Extra2, "Ablak bezárása.")
        Me.cmd_Extra2.UseVisualStyleBackColor = True
        Me.cmd_Extra2.UseWaitCursor = True
        Me.cmd_Extra2.Visible = False
        '
        'cmd_Extra3
        '
        Me.cmd_Extra3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Extra3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Extra3.Location = New System.Drawing.Point(416, 0)
        Me.cmd_Extra3.Name = "cmd_Extra3"
        Me.cmd_Extra3.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Extra3.TabIndex = 37
        Me.cmd_Extra3.Tag = "Label4"
        Me.cmd_Extra3.Text = "Extra3"
        Me.cmd_Extra3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Extra3, "Ablak bezárása.")
        Me.cmd_Extra3.UseVisualStyleBackColor = True
        Me.cmd_Extra3.UseWaitCursor = True
        Me.cmd_Extra3.Visible = False
        '
        'cmd_Extra5
        '
        Me.cmd_Extra5.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Extra5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Extra5.Location = New System.Drawing.Point(624, 0)
        Me.cmd_Extra5.Name = "cmd_Extra5"
        Me.cmd_Extra5.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Extra5.TabIndex = 39
        Me.cmd_Extra5.Tag = "Label4"
        Me.cmd_Extra5.Text = "Extra5"
        Me.cmd_Extra5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Extra5, "Ablak bezárása.")
        Me.cmd_Extra5.UseVisualStyleBackColor = True
        Me.cmd_Extra5.UseWaitCursor = True
        Me.cmd_Extra5.Visible = False
        '
        'cmnu_teteltorzsImportok
        '
        Me.cmnu_teteltorzsImportok.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TételekÉsSzolgáltatásokImportálásaToolStripMenuItem1, Me.LétezőTételekÁrmezőinekMódosításaToolStripMenuItem, Me.KeresztreferenciaCikkszámokImportálásaToolStripMenuItem1, Me.CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem, Me.MercedeszÁrlistaImportálásQuaviNixToolStripMenuItem, Me.TermékRészletesLeírásánakImportálásaToolStripMenuItem, Me.MinimumKészletBeállításaToolStripMenuItem, Me.TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem, Me.EgyediBeszállítóiÁrImportToolStripMenuItem, Me.CarTruckVanBesorolásFeltöltéseXpartÁllománybólToolStripMenuItem, Me.TételtörzsLetöltéseÉsvagyFrissítéseWebáruházbólToolStripMenuItem, Me.HivatalosListaárImportálásaToolStripMenuItem, Me.VonalkódokImportálásaLétezőTételekhezToolStripMenuItem})
        Me.cmnu_teteltorzsImportok.Name = "cmnu_teteltorzsImportok"
        Me.cmnu_teteltorzsImportok.Size = New System.Drawing.Size(361, 290)
        Me.ToolTip1.SetToolTip(Me.cmnu_teteltorzsImportok, "Cikkszámok és tételcsoportok módosítása.")
        '
        'TételekÉsSzolgáltatásokImportálásaToolStripMenuItem1
        '
        Me.TételekÉsSzolgáltatásokImportálásaToolStripMenuItem1.Image = CType(resources.GetObject("TételekÉsSzolgáltatásokImportálásaToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.TételekÉsSzolgáltatásokImportálásaToolStripMenuItem1.Name = "TételekÉsSzolgáltatásokImportálásaToolStripMenuItem1"
        Me.TételekÉsSzolgáltatásokImportálásaToolStripMenuItem1.Size = New System.Drawing.Size(360, 22)
        Me.TételekÉsSzolgáltatásokImportálásaToolStripMenuItem1.Text = "Tételek és szolgáltatások importálása"
        '
        'LétezőTételekÁrmezőinekMódosításaToolStripMenuItem
        '
        Me.LétezőTételekÁrmezőinekMódosításaToolStripMenuItem.Image = CType(resources.GetObject("LétezőTételekÁrmezőinekMódosításaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LétezőTételekÁrmezőinekMódosításaToolStripMenuItem.Name = "LétezőTételekÁrmezőinekMódosításaToolStripMenuItem"
        Me.LétezőTételekÁrmezőinekMódosításaToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.LétezőTételekÁrmezőinekMódosításaToolStripMenuItem.Text = "Létező tételek ármezőinek módosítása"
        '
        'KeresztreferenciaCikkszámokImportálásaToolStripMenuItem1
        '
        Me.KeresztreferenciaCikkszámokImportálásaToolStripMenuItem1.Name = "KeresztreferenciaCikkszámokImportálásaToolStripMenuItem1"
        Me.KeresztreferenciaCikkszámokImportálásaToolStripMenuItem1.Size = New System.Drawing.Size(360, 22)
        Me.KeresztreferenciaCikkszámokImportálásaToolStripMenuItem1.Text = "Keresztreferencia cikkszámok importálása"
        '
        'CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem
        '
        Me.CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem.Image = CType(resources.GetObject("CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem.Name = "CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem"
        Me.CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem.Text = "Cikkszámok  módosítása"
        Me.CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem.ToolTipText = "Létező cikkszámok módosítása."
        '
        'MercedeszÁrlistaImportálásQuaviNixToolStripMenuItem
        '
        Me.MercedeszÁrlistaImportálásQuaviNixToolStripMenuItem.Name = "MercedeszÁrlistaImportálásQuaviNixToolStripMenuItem"
        Me.MercedeszÁrlistaImportálásQuaviNixToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.MercedeszÁrlistaImportálásQuaviNixToolStripMenuItem.Text = "Mercedes tétel és árlista importálás (QuaviNix)"
        '
        'TermékRészletesLeírásánakImportálásaToolStripMenuItem
        '
        Me.TermékRészletesLeírásánakImportálásaToolStripMenuItem.Name = "TermékRészletesLeírásánakImportálásaToolStripMenuItem"
        Me.TermékRészletesLeírásánakImportálásaToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.TermékRészletesLeírásánakImportálásaToolStripMenuItem.Text = "Termék részletes leírásának importálása"
        '
        'MinimumKészletBeállításaToolStripMenuItem
        '
        Me.MinimumKészletBeállításaToolStripMenuItem.Name = "MinimumKészletBeállításaToolStripMenuItem"
        Me.MinimumKészletBeállításaToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.MinimumKészletBeállításaToolStripMenuItem.Text = "Minimum készlet beállítása"
        '
        'TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem
        '
        Me.TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem.Name = "TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem"
        Me.TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem.Text = "Tételek létrehozása bizonylatok alapján (FM SHOP 024)"
        Me.TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem.ToolTipText = "A számlákon, szállítólevelken lézező, ugyanakkor a tételtörzsből törölt tételek l" &
    "étrehozása."
        Me.TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem.Visible = False
        '
        'EgyediBeszállítóiÁrImportToolStripMenuItem
        '
        Me.EgyediBeszállítóiÁrImportToolStripMenuItem.Name = "EgyediBeszállítóiÁrImportToolStripMenuItem"
        Me.EgyediBeszállítóiÁrImportToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.EgyediBeszállítóiÁrImportToolStripMenuItem.Text = "OSP beszállítói ár import (TR és TP)"
        Me.EgyediBeszállítóiÁrImportToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.EgyediBeszállítóiÁrImportToolStripMenuItem.ToolTipText = "ObnoVik és QuaviNix egyedi funkció."
        '
        'CarTruckVanBesorolásFeltöltéseXpartÁllománybólToolStripMenuItem
        '
        Me.CarTruckVanBesorolásFeltöltéseXpartÁllománybólToolStripMenuItem.Name = "CarTruckVanBesorolásFeltöltéseXpartÁllománybólToolStripMenuItem"
        Me.CarTruckVanBesorolásFeltöltéseXpartÁllománybólToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.CarTruckVanBesorolásFeltöltéseXpartÁllománybólToolStripMenuItem.Text = "Car/Truck/Van besorolás feltöltése Xpart állományból"
        '
        'TételtörzsLetöltéseÉsvagyFrissítéseWebáruházbólToolStripMenuItem
        '
        Me.TételtörzsLetöltéseÉsvagyFrissítéseWebáruházbólToolStripMenuItem.Name = "TételtörzsLetöltéseÉsvagyFrissítéseWebáruházbólToolStripMenuItem"
        Me.TételtörzsLetöltéseÉsvagyFrissítéseWebáruházbólToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.TételtörzsLetöltéseÉsvagyFrissítéseWebáruházbólToolStripMenuItem.Text = "Tételtörzs letöltése és/vagy frissítése webáruházból"
        '
        'HivatalosListaárImportálásaToolStripMenuItem
        '
        Me.HivatalosListaárImportálásaToolStripMenuItem.Name = "HivatalosListaárImportálásaToolStripMenuItem"
        Me.HivatalosListaárImportálásaToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.HivatalosListaárImportálásaToolStripMenuItem.Text = "Hivatalos listaár importálása"
        '
        'VonalkódokImportálásaLétezőTételekhezToolStripMenuItem
        '
        Me.VonalkódokImportálásaLétezőTételekhezToolStripMenuItem.Name = "VonalkódokImportálásaLétezőTételekhezToolStripMenuItem"
        Me.VonalkódokImportálásaLétezőTételekhezToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.VonalkódokImportálásaLétezőTételekhezToolStripMenuItem.Text = "Vonalkódok importálása létező tételekhez"
        '
        'chk_NemNullaEladásiArak
        '
        Me.chk_NemNullaEladásiArak.AutoSize = True
        Me.chk_NemNullaEladásiArak.Location = New System.Drawing.Point(408, 27)
        Me.chk_NemNullaEladásiArak.Name = "chk_NemNullaEladásiArak"
        Me.chk_NemNullaEladásiArak.Size = New System.Drawing.Size(133, 17)
        Me.chk_NemNullaEladásiArak.TabIndex = 0
        Me.chk_NemNullaEladásiArak.Text = "Nem nulla eladási árak"
        Me.ToolTip1.SetToolTip(Me.chk_NemNullaEladásiArak, "Csak ahol a tétel eladási nettó vagy bruttó áa nem nulla.")
        Me.chk_NemNullaEladásiArak.UseVisualStyleBackColor = True
        Me.chk_NemNullaEladásiArak.UseWaitCursor = True
        '
        'chk_MinimumKeszletBeallitva
        '
        Me.chk_MinimumKeszletBeallitva.AutoSize = True
        Me.chk_MinimumKeszletBeallitva.Checked = True
        Me.chk_MinimumKeszletBeallitva.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chk_MinimumKeszletBeallitva.Location = New System.Drawing.Point(408, 8)
        Me.chk_MinimumKeszletBeallitva.Name = "chk_MinimumKeszletBeallitva"
        Me.chk_MinimumKeszletBeallitva.Size = New System.Drawing.Size(128, 17)
        Me.chk_MinimumKeszletBeallitva.TabIndex = 4
        Me.chk_MinimumKeszletBeallitva.Text = "Készlet minimum nulla"
        Me.chk_MinimumKeszletBeallitva.ThreeState = True
        Me.ToolTip1.SetToolTip(Me.chk_MinimumKeszletBeallitva, "Szűrési lhetőség a beállított  és nem beállított készlet minimum értékekre.")
        Me.chk_MinimumKeszletBeallitva.UseVisualStyleBackColor = True
        Me.chk_MinimumKeszletBeallitva.UseWaitCursor = True
        '
        'lnk_OsszesTetelMinimumKeszletNullara
        '
        Me.lnk_OsszesTetelMinimumKeszletNullara.AutoSize = True
        Me.lnk_OsszesTetelMinimumKeszletNullara.Enabled = False
        Me.lnk_OsszesTetelMinimumKeszletNullara.Location = New System.Drawing.Point(8, 64)
        Me.lnk_OsszesTetelMinimumKeszletNullara.Name = "lnk_OsszesTetelMinimumKeszletNullara"
        Me.lnk_OsszesTetelMinimumKeszletNullara.Size = New System.Drawing.Size(178, 13)
        Me.lnk_OsszesTetelMinimumKeszletNullara.TabIndex = 5
        Me.lnk_OsszesTetelMinimumKeszletNullara.TabStop = True
        Me.lnk_OsszesTetelMinimumKeszletNullara.Text = "Minden tétel minimum készlet nullára"
        Me.ToolTip1.SetToolTip(Me.lnk_OsszesTetelMinimumKeszletNullara, "Összes tétel minimum készlet értékének nullára állítása ahol az nem nulla.")
        Me.lnk_OsszesTetelMinimumKeszletNullara.UseWaitCursor = True
        Me.lnk_OsszesTetelMinimumKeszletNullara.Visible = False
        '
        'lnk_tetelekInaktivalasa
        '
        Me.lnk_tetelekInaktivalasa.AutoSize = True
        Me.lnk_tetelekInaktivalasa.Enabled = False
        Me.lnk_tetelekInaktivalasa.Location = New System.Drawing.Point(184, 56)
        Me.lnk_tetelekInaktivalasa.Name = "lnk_tetelekInaktivalasa"
        Me.lnk_tetelekInaktivalasa.Size = New System.Drawing.Size(102, 13)
        Me.lnk_tetelekInaktivalasa.TabIndex = 9
        Me.lnk_tetelekInaktivalasa.TabStop = True
        Me.lnk_tetelekInaktivalasa.Text = "Tételek inaktiválása"
        Me.ToolTip1.SetToolTip(Me.lnk_tetelekInaktivalasa, "Tételek tömeges inaktiválása paraméterek szerint")
        Me.lnk_tetelekInaktivalasa.UseWaitCursor = True
        Me.lnk_tetelekInaktivalasa.Visible = False
        '
        'cmd_Extra4
        '
        Me.cmd_Extra4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Extra4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Extra4.Location = New System.Drawing.Point(520, 0)
        Me.cmd_Extra4.Name = "cmd_Extra4"
        Me.cmd_Extra4.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Extra4.TabIndex = 38
        Me.cmd_Extra4.Tag = "Label4"
        Me.cmd_Extra4.Text = "Extra4"
        Me.cmd_Extra4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Extra4.UseVisualStyleBackColor = True
        Me.cmd_Extra4.UseWaitCursor = True
        Me.cmd_Extra4.Visible = False
        '
        'lbl_Modositas
        '
        Me.lbl_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Modositas.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Modositas.ForeColor = System.Drawing.Color.Green
        Me.lbl_Modositas.Location = New System.Drawing.Point(2150, 877)
        Me.lbl_Modositas.Name = "lbl_Modositas"
        Me.lbl_Modositas.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Modositas.TabIndex = 21
        Me.lbl_Modositas.Text = "ENTER"
        Me.lbl_Modositas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Modositas.UseWaitCursor = True
        '
        'lbl_Torles
        '
        Me.lbl_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Torles.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Torles.ForeColor = System.Drawing.Color.Green
        Me.lbl_Torles.Location = New System.Drawing.Point(2254, 877)
        Me.lbl_Torles.Name = "lbl_Torles"
        Me.lbl_Torles.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Torles.TabIndex = 22
        Me.lbl_Torles.Text = "DEL"
        Me.lbl_Torles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Torles.UseWaitCursor = True
        '
        'lbl_Felvitel
        '
        Me.lbl_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Felvitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Felvitel.ForeColor = System.Drawing.Color.Green
        Me.lbl_Felvitel.Location = New System.Drawing.Point(2054, 877)
        Me.lbl_Felvitel.Name = "lbl_Felvitel"
        Me.lbl_Felvitel.Size = New System.Drawing.Size(88, 16)
        Me.lbl_Felvitel.TabIndex = 23
        Me.lbl_Felvitel.Text = "INS"
        Me.lbl_Felvitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Felvitel.UseWaitCursor = True
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Redo_vissza_32.png")
        Me.ImageList1.Images.SetKeyName(1, "Garbage_32.png")
        Me.ImageList1.Images.SetKeyName(2, "Camera_32.png")
        Me.ImageList1.Images.SetKeyName(3, "dokumentum_sablon_32x32.png")
        Me.ImageList1.Images.SetKeyName(4, "barcode_32x32.png")
        Me.ImageList1.Images.SetKeyName(5, "map_32x32.png")
        Me.ImageList1.Images.SetKeyName(6, "Print_32.png")
        Me.ImageList1.Images.SetKeyName(7, "Web_32.png")
        Me.ImageList1.Images.SetKeyName(8, "Key_32.png")
        Me.ImageList1.Images.SetKeyName(9, "Cube_32.png")
        Me.ImageList1.Images.SetKeyName(10, "User_32.png")
        Me.ImageList1.Images.SetKeyName(11, "Handle-With-Care_32.png")
        Me.ImageList1.Images.SetKeyName(12, "Edit_32.png")
        Me.ImageList1.Images.SetKeyName(13, "Attachment - 01_32.png")
        Me.ImageList1.Images.SetKeyName(14, "Discount-01_32px.png")
        Me.ImageList1.Images.SetKeyName(15, "Show_32.png")
        Me.ImageList1.Images.SetKeyName(16, "Discount-02_32.png")
        Me.ImageList1.Images.SetKeyName(17, "Web_32.png")
        Me.ImageList1.Images.SetKeyName(18, "Book-05.png")
        Me.ImageList1.Images.SetKeyName(19, "Road-Median_32px.png")
        Me.ImageList1.Images.SetKeyName(20, "Volume-Slider_32.png")
        Me.ImageList1.Images.SetKeyName(21, "Data-Replace_32px.png")
        Me.ImageList1.Images.SetKeyName(22, "Synchronize_32px.png")
        Me.ImageList1.Images.SetKeyName(23, "OLAP List_06_48px.png")
        Me.ImageList1.Images.SetKeyName(24, "Check_32.png")
        '
        'cmnu_BizonylatKitoltes
        '
        Me.cmnu_BizonylatKitoltes.Name = "cmnu_BizonylatKitoltes"
        Me.cmnu_BizonylatKitoltes.Size = New System.Drawing.Size(61, 4)
        '
        'cmnu_VonalkodNyomtatas
        '
        Me.cmnu_VonalkodNyomtatas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SzűrésSzerintÖsszesToolStripMenuItem, Me.SzűrésSzerintCsakGyorskódosTételekToolStripMenuItem, Me.ToolStripMenuItem2, Me.TételtAzonosítóVonalkódokMegadásaToolStripMenuItem, Me.ToolStripMenuItem1, Me.VonalkódCímkeNyomtatásaToolStripMenuItem})
        Me.cmnu_VonalkodNyomtatas.Name = "cmnu_VonalkodNyomtatas"
        Me.cmnu_VonalkodNyomtatas.Size = New System.Drawing.Size(279, 104)
        '
        'SzűrésSzerintÖsszesToolStripMenuItem
        '
        Me.SzűrésSzerintÖsszesToolStripMenuItem.Name = "SzűrésSzerintÖsszesToolStripMenuItem"
        Me.SzűrésSzerintÖsszesToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.SzűrésSzerintÖsszesToolStripMenuItem.Text = "Szűrés szerint összes tétel"
        Me.SzűrésSzerintÖsszesToolStripMenuItem.ToolTipText = "A4-es lapra vonalkódok nyomtatása."
        '
        'SzűrésSzerintCsakGyorskódosTételekToolStripMenuItem
        '
        Me.SzűrésSzerintCsakGyorskódosTételekToolStripMenuItem.Name = "SzűrésSzerintCsakGyorskódosTételekToolStripMenuItem"
        Me.SzűrésSzerintCsakGyorskódosTételekToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.SzűrésSzerintCsakGyorskódosTételekToolStripMenuItem.Text = "Szűrés szerint csak gyorskódos tételek"
        Me.SzűrésSzerintCsakGyorskódosTételekToolStripMenuItem.ToolTipText = "A4-es lapra vonalkódok nyomtatása."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(275, 6)
        '
        'TételtAzonosítóVonalkódokMegadásaToolStripMenuItem
        '
        Me.TételtAzonosítóVonalkódokMegadásaToolStripMenuItem.Name = "TételtAzonosítóVonalkódokMegadásaToolStripMenuItem"
        Me.TételtAzonosítóVonalkódokMegadásaToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.TételtAzonosítóVonalkódokMegadásaToolStripMenuItem.Text = "Tételt azonosító vonalkódok megadása"
        Me.TételtAzonosítóVonalkódokMegadásaToolStripMenuItem.ToolTipText = "Egy tételhez több vonalkód megadása."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(275, 6)
        '
        'VonalkódCímkeNyomtatásaToolStripMenuItem
        '
        Me.VonalkódCímkeNyomtatásaToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.VonalkódCímkeNyomtatásaToolStripMenuItem.Image = CType(resources.GetObject("VonalkódCímkeNyomtatásaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VonalkódCímkeNyomtatásaToolStripMenuItem.Name = "VonalkódCímkeNyomtatásaToolStripMenuItem"
        Me.VonalkódCímkeNyomtatásaToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.VonalkódCímkeNyomtatásaToolStripMenuItem.Text = "Tétel vonalkód címke nyomtatása"
        Me.VonalkódCímkeNyomtatásaToolStripMenuItem.ToolTipText = "A kijelölt tételekhez termék jelölő címke nyomtatása."
        '
        'cmd_Extra6
        '
        Me.cmd_Extra6.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Extra6.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Extra6.Location = New System.Drawing.Point(728, 0)
        Me.cmd_Extra6.Name = "cmd_Extra6"
        Me.cmd_Extra6.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Extra6.TabIndex = 40
        Me.cmd_Extra6.Tag = "Label4"
        Me.cmd_Extra6.Text = "Extra6"
        Me.cmd_Extra6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Extra6.UseVisualStyleBackColor = True
        Me.cmd_Extra6.UseWaitCursor = True
        Me.cmd_Extra6.Visible = False
        '
        'cmd_Extra7
        '
        Me.cmd_Extra7.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Extra7.Location = New System.Drawing.Point(832, 0)
        Me.cmd_Extra7.Name = "cmd_Extra7"
        Me.cmd_Extra7.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Extra7.TabIndex = 42
        Me.cmd_Extra7.Text = "Extra7"
        Me.cmd_Extra7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Extra7.UseVisualStyleBackColor = True
        Me.cmd_Extra7.UseWaitCursor = True
        Me.cmd_Extra7.Visible = False
        '
        'grp_Szures
        '
        Me.grp_Szures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Szures.Controls.Add(Me.Usr_lbl_leiras)
        Me.grp_Szures.Controls.Add(Me.pnl_UgyfelSzerzodesSzuro)
        Me.grp_Szures.Controls.Add(Me.Usr_LogikaiMezokSzureseGridben1)
        Me.grp_Szures.Controls.Add(Me.pnl_Pt_t_tetel_szures)
        Me.grp_Szures.Controls.Add(Me.pnl_WebaruhazraSzures)
        Me.grp_Szures.Location = New System.Drawing.Point(8, 8)
        Me.grp_Szures.Name = "grp_Szures"
        Me.grp_Szures.Size = New System.Drawing.Size(2342, 112)
        Me.grp_Szures.TabIndex = 43
        Me.grp_Szures.TabStop = False
        Me.grp_Szures.Text = "Szűrés"
        Me.grp_Szures.UseWaitCursor = True
        Me.grp_Szures.Visible = False
        '
        'Usr_lbl_leiras
        '
        Me.Usr_lbl_leiras.Dock = System.Windows.Forms.DockStyle.Right
        Me.Usr_lbl_leiras.Location = New System.Drawing.Point(2107, 16)
        Me.Usr_lbl_leiras.Name = "Usr_lbl_leiras"
        Me.Usr_lbl_leiras.Size = New System.Drawing.Size(232, 93)
        Me.Usr_lbl_leiras.Szoveg = "Szöveg..."
        Me.Usr_lbl_leiras.TabIndex = 6
        Me.Usr_lbl_leiras.UseWaitCursor = True
        Me.Usr_lbl_leiras.Visible = False
        '
        'pnl_UgyfelSzerzodesSzuro
        '
        Me.pnl_UgyfelSzerzodesSzuro.Controls.Add(Me.cmb_UgyfelSzerzodesDatumMezo)
        Me.pnl_UgyfelSzerzodesSzuro.Controls.Add(Me.Usr_DatumTolIg1)
        Me.pnl_UgyfelSzerzodesSzuro.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_UgyfelSzerzodesSzuro.Location = New System.Drawing.Point(1536, 16)
        Me.pnl_UgyfelSzerzodesSzuro.Name = "pnl_UgyfelSzerzodesSzuro"
        Me.pnl_UgyfelSzerzodesSzuro.Size = New System.Drawing.Size(280, 93)
        Me.pnl_UgyfelSzerzodesSzuro.TabIndex = 5
        Me.pnl_UgyfelSzerzodesSzuro.UseWaitCursor = True
        Me.pnl_UgyfelSzerzodesSzuro.Visible = False
        '
        'cmb_UgyfelSzerzodesDatumMezo
        '
        Me.cmb_UgyfelSzerzodesDatumMezo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_UgyfelSzerzodesDatumMezo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_UgyfelSzerzodesDatumMezo.FormattingEnabled = True
        Me.cmb_UgyfelSzerzodesDatumMezo.Items.AddRange(New Object() {"Nincs dátum szűrés", "Érvényesség első napja", "Számlázási időszak első napja", "Számlázási időszak utolsó napja"})
        Me.cmb_UgyfelSzerzodesDatumMezo.Location = New System.Drawing.Point(8, 64)
        Me.cmb_UgyfelSzerzodesDatumMezo.Name = "cmb_UgyfelSzerzodesDatumMezo"
        Me.cmb_UgyfelSzerzodesDatumMezo.Size = New System.Drawing.Size(264, 21)
        Me.cmb_UgyfelSzerzodesDatumMezo.TabIndex = 1
        Me.cmb_UgyfelSzerzodesDatumMezo.UseWaitCursor = True
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(8, 8)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(264, 80)
        Me.Usr_DatumTolIg1.TabIndex = 0
        Me.Usr_DatumTolIg1.UseWaitCursor = True
        '
        'Usr_LogikaiMezokSzureseGridben1
        '
        Me.Usr_LogikaiMezokSzureseGridben1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Usr_LogikaiMezokSzureseGridben1.Location = New System.Drawing.Point(1296, 16)
        Me.Usr_LogikaiMezokSzureseGridben1.Name = "Usr_LogikaiMezokSzureseGridben1"
        Me.Usr_LogikaiMezokSzureseGridben1.Size = New System.Drawing.Size(240, 93)
        Me.Usr_LogikaiMezokSzureseGridben1.TabIndex = 4
        Me.Usr_LogikaiMezokSzureseGridben1.UseWaitCursor = True
        '
        'pnl_Pt_t_tetel_szures
        '
        Me.pnl_Pt_t_tetel_szures.Controls.Add(Me.cmb_DatumMezoSzureshez)
        Me.pnl_Pt_t_tetel_szures.Controls.Add(Me.Usr_DatumTolIg2)
        Me.pnl_Pt_t_tetel_szures.Controls.Add(Me.cmb_DuplikalttetelekSzurese)
        Me.pnl_Pt_t_tetel_szures.Controls.Add(Me.Label3)
        Me.pnl_Pt_t_tetel_szures.Controls.Add(Me.lnk_tetelekInaktivalasa)
        Me.pnl_Pt_t_tetel_szures.Controls.Add(Me.usrcmb_TetelCsoport)
        Me.pnl_Pt_t_tetel_szures.Controls.Add(Me.lnk_OsszesTetelMinimumKeszletNullara)
        Me.pnl_Pt_t_tetel_szures.Controls.Add(Me.chk_MinimumKeszletBeallitva)
        Me.pnl_Pt_t_tetel_szures.Controls.Add(Me.chk_NemNullaEladásiArak)
        Me.pnl_Pt_t_tetel_szures.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_Pt_t_tetel_szures.Location = New System.Drawing.Point(312, 16)
        Me.pnl_Pt_t_tetel_szures.Name = "pnl_Pt_t_tetel_szures"
        Me.pnl_Pt_t_tetel_szures.Size = New System.Drawing.Size(984, 93)
        Me.pnl_Pt_t_tetel_szures.TabIndex = 3
        Me.pnl_Pt_t_tetel_szures.UseWaitCursor = True
        Me.pnl_Pt_t_tetel_szures.Visible = False
        '
        'cmb_DatumMezoSzureshez
        '
        Me.cmb_DatumMezoSzureshez.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_DatumMezoSzureshez.FormattingEnabled = True
        Me.cmb_DatumMezoSzureshez.Items.AddRange(New Object() {" Ne legyen szűrés"})
        Me.cmb_DatumMezoSzureshez.Location = New System.Drawing.Point(552, 59)
        Me.cmb_DatumMezoSzureshez.Name = "cmb_DatumMezoSzureshez"
        Me.cmb_DatumMezoSzureshez.Size = New System.Drawing.Size(256, 21)
        Me.cmb_DatumMezoSzureshez.TabIndex = 13
        Me.cmb_DatumMezoSzureshez.UseWaitCursor = True
        '
        'Usr_DatumTolIg2
        '
        Me.Usr_DatumTolIg2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg2.DatumotIdovelKezelje = True
        Me.Usr_DatumTolIg2.Location = New System.Drawing.Point(544, 8)
        Me.Usr_DatumTolIg2.Name = "Usr_DatumTolIg2"
        Me.Usr_DatumTolIg2.Size = New System.Drawing.Size(272, 80)
        Me.Usr_DatumTolIg2.TabIndex = 12
        Me.Usr_DatumTolIg2.UseWaitCursor = True
        '
        'cmb_DuplikalttetelekSzurese
        '
        Me.cmb_DuplikalttetelekSzurese.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_DuplikalttetelekSzurese.FormattingEnabled = True
        Me.cmb_DuplikalttetelekSzurese.Items.AddRange(New Object() {" Nincs szűrés"})
        Me.cmb_DuplikalttetelekSzurese.Location = New System.Drawing.Point(824, 32)
        Me.cmb_DuplikalttetelekSzurese.Name = "cmb_DuplikalttetelekSzurese"
        Me.cmb_DuplikalttetelekSzurese.Size = New System.Drawing.Size(152, 21)
        Me.cmb_DuplikalttetelekSzurese.TabIndex = 11
        Me.cmb_DuplikalttetelekSzurese.UseWaitCursor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(824, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Duplikált tételek mezőre:"
        Me.Label3.UseWaitCursor = True
        '
        'usrcmb_TetelCsoport
        '
        Me.usrcmb_TetelCsoport.Caption = "Kiválaszt:"
        Me.usrcmb_TetelCsoport.FelvitelMegengedett = False
        Me.usrcmb_TetelCsoport.Kotelezo = False
        Me.usrcmb_TetelCsoport.Location = New System.Drawing.Point(8, 8)
        Me.usrcmb_TetelCsoport.ModositasMegengedett = False
        Me.usrcmb_TetelCsoport.Name = "usrcmb_TetelCsoport"
        Me.usrcmb_TetelCsoport.SelectedValue = 0
        Me.usrcmb_TetelCsoport.Size = New System.Drawing.Size(392, 37)
        Me.usrcmb_TetelCsoport.TabIndex = 6
        Me.usrcmb_TetelCsoport.UseWaitCursor = True
        '
        'pnl_WebaruhazraSzures
        '
        Me.pnl_WebaruhazraSzures.Controls.Add(Me.PictureBox1)
        Me.pnl_WebaruhazraSzures.Controls.Add(Me.Label1)
        Me.pnl_WebaruhazraSzures.Controls.Add(Me.cmb_Webaruhazak)
        Me.pnl_WebaruhazraSzures.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_WebaruhazraSzures.Location = New System.Drawing.Point(3, 16)
        Me.pnl_WebaruhazraSzures.Name = "pnl_WebaruhazraSzures"
        Me.pnl_WebaruhazraSzures.Size = New System.Drawing.Size(309, 93)
        Me.pnl_WebaruhazraSzures.TabIndex = 2
        Me.pnl_WebaruhazraSzures.UseWaitCursor = True
        Me.pnl_WebaruhazraSzures.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(240, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(69, 93)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 36
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.UseWaitCursor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tárhely kiválasztása:"
        Me.Label1.UseWaitCursor = True
        '
        'cmb_Webaruhazak
        '
        Me.cmb_Webaruhazak.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_Webaruhazak.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Webaruhazak.FormattingEnabled = True
        Me.cmb_Webaruhazak.Location = New System.Drawing.Point(8, 32)
        Me.cmb_Webaruhazak.Name = "cmb_Webaruhazak"
        Me.cmb_Webaruhazak.Size = New System.Drawing.Size(224, 21)
        Me.cmb_Webaruhazak.TabIndex = 1
        Me.cmb_Webaruhazak.UseWaitCursor = True
        '
        'pnl_BalOldaliGombok
        '
        Me.pnl_BalOldaliGombok.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_BalOldaliGombok.AutoScroll = True
        Me.pnl_BalOldaliGombok.Controls.Add(Me.lnk_Extra12)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.lnk_Extra11)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.cmd_Extra14)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.cmd_Extra13)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.cmd_Extra12)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.cmd_Extra11)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.cmd_Extra10)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.cmd_Extra9)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.cmd_Extra8)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.cmd_Megsem)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.cmd_Extra1)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.cmd_Import)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.cmd_Extra2)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.cmd_Extra3)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.cmd_Extra4)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.cmd_Extra7)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.cmd_Extra5)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.cmd_Extra6)
        Me.pnl_BalOldaliGombok.Controls.Add(Me.lnk_Extra2)
        Me.pnl_BalOldaliGombok.Location = New System.Drawing.Point(16, 808)
        Me.pnl_BalOldaliGombok.Name = "pnl_BalOldaliGombok"
        Me.pnl_BalOldaliGombok.Size = New System.Drawing.Size(2016, 88)
        Me.pnl_BalOldaliGombok.TabIndex = 44
        Me.pnl_BalOldaliGombok.UseWaitCursor = True
        '
        'lnk_Extra12
        '
        Me.lnk_Extra12.Location = New System.Drawing.Point(1345, 65)
        Me.lnk_Extra12.Name = "lnk_Extra12"
        Me.lnk_Extra12.Size = New System.Drawing.Size(100, 16)
        Me.lnk_Extra12.TabIndex = 52
        Me.lnk_Extra12.TabStop = True
        Me.lnk_Extra12.Text = "lnk_Extra12"
        Me.lnk_Extra12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnk_Extra12.UseWaitCursor = True
        Me.lnk_Extra12.Visible = False
        '
        'lnk_Extra11
        '
        Me.lnk_Extra11.Location = New System.Drawing.Point(1248, 64)
        Me.lnk_Extra11.Name = "lnk_Extra11"
        Me.lnk_Extra11.Size = New System.Drawing.Size(100, 16)
        Me.lnk_Extra11.TabIndex = 51
        Me.lnk_Extra11.TabStop = True
        Me.lnk_Extra11.Text = "lnk_Extra11"
        Me.lnk_Extra11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnk_Extra11.UseWaitCursor = True
        Me.lnk_Extra11.Visible = False
        '
        'cmd_Extra14
        '
        Me.cmd_Extra14.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Extra14.Location = New System.Drawing.Point(1548, 0)
        Me.cmd_Extra14.Name = "cmd_Extra14"
        Me.cmd_Extra14.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Extra14.TabIndex = 50
        Me.cmd_Extra14.Text = "Extra14"
        Me.cmd_Extra14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Extra14.UseVisualStyleBackColor = True
        Me.cmd_Extra14.UseWaitCursor = True
        Me.cmd_Extra14.Visible = False
        '
        'cmd_Extra13
        '
        Me.cmd_Extra13.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Extra13.Location = New System.Drawing.Point(1449, 0)
        Me.cmd_Extra13.Name = "cmd_Extra13"
        Me.cmd_Extra13.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Extra13.TabIndex = 49
        Me.cmd_Extra13.Text = "Extra13"
        Me.cmd_Extra13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Extra13.UseVisualStyleBackColor = True
        Me.cmd_Extra13.UseWaitCursor = True
        Me.cmd_Extra13.Visible = False
        '
        'cmd_Extra12
        '
        Me.cmd_Extra12.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Extra12.Location = New System.Drawing.Point(1346, 0)
        Me.cmd_Extra12.Name = "cmd_Extra12"
        Me.cmd_Extra12.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Extra12.TabIndex = 48
        Me.cmd_Extra12.Text = "Extra12"
        Me.cmd_Extra12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Extra12.UseVisualStyleBackColor = True
        Me.cmd_Extra12.UseWaitCursor = True
        Me.cmd_Extra12.Visible = False
        '
        'cmd_Extra11
        '
        Me.cmd_Extra11.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Extra11.Location = New System.Drawing.Point(1244, 0)
        Me.cmd_Extra11.Name = "cmd_Extra11"
        Me.cmd_Extra11.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Extra11.TabIndex = 47
        Me.cmd_Extra11.Tag = "lnk_Extra11"
        Me.cmd_Extra11.Text = "Extra11"
        Me.cmd_Extra11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Extra11.UseVisualStyleBackColor = True
        Me.cmd_Extra11.UseWaitCursor = True
        Me.cmd_Extra11.Visible = False
        '
        'cmd_Extra10
        '
        Me.cmd_Extra10.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Extra10.Location = New System.Drawing.Point(1142, 0)
        Me.cmd_Extra10.Name = "cmd_Extra10"
        Me.cmd_Extra10.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Extra10.TabIndex = 46
        Me.cmd_Extra10.Text = "Extra10"
        Me.cmd_Extra10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Extra10.UseVisualStyleBackColor = True
        Me.cmd_Extra10.UseWaitCursor = True
        Me.cmd_Extra10.Visible = False
        '
        'cmd_Extra9
        '
        Me.cmd_Extra9.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Extra9.Location = New System.Drawing.Point(1040, 0)
        Me.cmd_Extra9.Name = "cmd_Extra9"
        Me.cmd_Extra9.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Extra9.TabIndex = 45
        Me.cmd_Extra9.Text = "Extra9"
        Me.cmd_Extra9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Extra9.UseVisualStyleBackColor = True
        Me.cmd_Extra9.UseWaitCursor = True
        Me.cmd_Extra9.Visible = False
        '
        'cmd_Extra8
        '
        Me.cmd_Extra8.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Extra8.Location = New System.Drawing.Point(936, 0)
        Me.cmd_Extra8.Name = "cmd_Extra8"
        Me.cmd_Extra8.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Extra8.TabIndex = 43
        Me.cmd_Extra8.Text = "Extra8"
        Me.cmd_Extra8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Extra8.UseVisualStyleBackColor = True
        Me.cmd_Extra8.UseWaitCursor = True
        Me.cmd_Extra8.Visible = False
        '
        'lnk_Extra2
        '
        Me.lnk_Extra2.Location = New System.Drawing.Point(312, 64)
        Me.lnk_Extra2.Name = "lnk_Extra2"
        Me.lnk_Extra2.Size = New System.Drawing.Size(100, 16)
        Me.lnk_Extra2.TabIndex = 44
        Me.lnk_Extra2.TabStop = True
        Me.lnk_Extra2.Text = "lnk_Extra2"
        Me.lnk_Extra2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnk_Extra2.UseWaitCursor = True
        Me.lnk_Extra2.Visible = False
        '
        'cmnu_Arkezeles
        '
        Me.cmnu_Arkezeles.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AkcióToolStripMenuItem, Me.EgységesÁrváltoztatásToolStripMenuItem, Me.MennyiségiKedvezményToolStripMenuItem})
        Me.cmnu_Arkezeles.Name = "cmnu_Arkezeles"
        Me.cmnu_Arkezeles.Size = New System.Drawing.Size(205, 70)
        '
        'AkcióToolStripMenuItem
        '
        Me.AkcióToolStripMenuItem.Image = CType(resources.GetObject("AkcióToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AkcióToolStripMenuItem.Name = "AkcióToolStripMenuItem"
        Me.AkcióToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.AkcióToolStripMenuItem.Text = "Akció"
        Me.AkcióToolStripMenuItem.ToolTipText = "Akciós árak és időszakok beállítása kijelölt termékekre."
        '
        'EgységesÁrváltoztatásToolStripMenuItem
        '
        Me.EgységesÁrváltoztatásToolStripMenuItem.Name = "EgységesÁrváltoztatásToolStripMenuItem"
        Me.EgységesÁrváltoztatásToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.EgységesÁrváltoztatásToolStripMenuItem.Text = "Egységes árváltoztatás"
        '
        'MennyiségiKedvezményToolStripMenuItem
        '
        Me.MennyiségiKedvezményToolStripMenuItem.Image = CType(resources.GetObject("MennyiségiKedvezményToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MennyiségiKedvezményToolStripMenuItem.Name = "MennyiségiKedvezményToolStripMenuItem"
        Me.MennyiségiKedvezményToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.MennyiségiKedvezményToolStripMenuItem.Text = "Mennyiségi kedvezmény"
        '
        'cmnu_WebaruhazIllesztesek
        '
        Me.cmnu_WebaruhazIllesztesek.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TételekLetöltéseWebáruházbólToolStripMenuItem, Me.ToolStripMenuItem3, Me.TételMegnevezésekFeltöltéseWebáruházraToolStripMenuItem})
        Me.cmnu_WebaruhazIllesztesek.Name = "cmnu_WebaruhazIllesztesek"
        Me.cmnu_WebaruhazIllesztesek.Size = New System.Drawing.Size(300, 76)
        '
        'TételekLetöltéseWebáruházbólToolStripMenuItem
        '
        Me.TételekLetöltéseWebáruházbólToolStripMenuItem.Name = "TételekLetöltéseWebáruházbólToolStripMenuItem"
        Me.TételekLetöltéseWebáruházbólToolStripMenuItem.Size = New System.Drawing.Size(299, 22)
        Me.TételekLetöltéseWebáruházbólToolStripMenuItem.Text = "Tételek letöltése webáruházból"
        Me.TételekLetöltéseWebáruházbólToolStripMenuItem.ToolTipText = "Terméktörzs frissítése webáruház adatai alapján."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(296, 6)
        '
        'TételMegnevezésekFeltöltéseWebáruházraToolStripMenuItem
        '
        Me.TételMegnevezésekFeltöltéseWebáruházraToolStripMenuItem.Name = "TételMegnevezésekFeltöltéseWebáruházraToolStripMenuItem"
        Me.TételMegnevezésekFeltöltéseWebáruházraToolStripMenuItem.Size = New System.Drawing.Size(299, 22)
        Me.TételMegnevezésekFeltöltéseWebáruházraToolStripMenuItem.Text = "Tétel megnevezések feltöltése webáruházra"
        Me.TételMegnevezésekFeltöltéseWebáruházraToolStripMenuItem.ToolTipText = "Kijelölt tételek megnevezésének módosítása a weben cikkszám alapján."
        '
        'cmnu_RaktarUrites
        '
        Me.cmnu_RaktarUrites.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KiválasztottRaktárralKapcsolatosRészlegesTörlésToolStripMenuItem, Me.MindenRaktárraVonatkozóTörlésToolStripMenuItem, Me.RaktárKészleténekNulláraÁllításaToolStripMenuItem, Me.RaktárKészleténekÁtmozgatásaMásikRaktárbaToolStripMenuItem})
        Me.cmnu_RaktarUrites.Name = "cmnu_RaktarUrites"
        Me.cmnu_RaktarUrites.Size = New System.Drawing.Size(370, 92)
        '
        'KiválasztottRaktárralKapcsolatosRészlegesTörlésToolStripMenuItem
        '
        Me.KiválasztottRaktárralKapcsolatosRészlegesTörlésToolStripMenuItem.Name = "KiválasztottRaktárralKapcsolatosRészlegesTörlésToolStripMenuItem"
        Me.KiválasztottRaktárralKapcsolatosRészlegesTörlésToolStripMenuItem.Size = New System.Drawing.Size(369, 22)
        Me.KiválasztottRaktárralKapcsolatosRészlegesTörlésToolStripMenuItem.Text = "Kiválasztott raktárral kapcsolatos részleges törlés"
        '
        'MindenRaktárraVonatkozóTörlésToolStripMenuItem
        '
        Me.MindenRaktárraVonatkozóTörlésToolStripMenuItem.Name = "MindenRaktárraVonatkozóTörlésToolStripMenuItem"
        Me.MindenRaktárraVonatkozóTörlésToolStripMenuItem.Size = New System.Drawing.Size(369, 22)
        Me.MindenRaktárraVonatkozóTörlésToolStripMenuItem.Text = "Minden raktárra vonatkozó törlés kivéve jelenlegi készlet"
        Me.MindenRaktárraVonatkozóTörlésToolStripMenuItem.Visible = False
        '
        'RaktárKészleténekNulláraÁllításaToolStripMenuItem
        '
        Me.RaktárKészleténekNulláraÁllításaToolStripMenuItem.Name = "RaktárKészleténekNulláraÁllításaToolStripMenuItem"
        Me.RaktárKészleténekNulláraÁllításaToolStripMenuItem.Size = New System.Drawing.Size(369, 22)
        Me.RaktárKészleténekNulláraÁllításaToolStripMenuItem.Text = "Raktár készletének nullára állítása"
        '
        'RaktárKészleténekÁtmozgatásaMásikRaktárbaToolStripMenuItem
        '
        Me.RaktárKészleténekÁtmozgatásaMásikRaktárbaToolStripMenuItem.Enabled = False
        Me.RaktárKészleténekÁtmozgatásaMásikRaktárbaToolStripMenuItem.Name = "RaktárKészleténekÁtmozgatásaMásikRaktárbaToolStripMenuItem"
        Me.RaktárKészleténekÁtmozgatásaMásikRaktárbaToolStripMenuItem.Size = New System.Drawing.Size(369, 22)
        Me.RaktárKészleténekÁtmozgatásaMásikRaktárbaToolStripMenuItem.Text = "Raktár készletének átmozgatása másik raktárba"
        '
        'ImageList16x16
        '
        Me.ImageList16x16.ImageStream = CType(resources.GetObject("ImageList16x16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList16x16.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList16x16.Images.SetKeyName(0, "Show_16.png")
        '
        'cmnu_EDI
        '
        Me.cmnu_EDI.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PRICATKüldésToolStripMenuItem})
        Me.cmnu_EDI.Name = "cmnu_EDI"
        Me.cmnu_EDI.Size = New System.Drawing.Size(150, 26)
        '
        'PRICATKüldésToolStripMenuItem
        '
        Me.PRICATKüldésToolStripMenuItem.Name = "PRICATKüldésToolStripMenuItem"
        Me.PRICATKüldésToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.PRICATKüldésToolStripMenuItem.Text = "PRICAT küldés"
        Me.PRICATKüldésToolStripMenuItem.ToolTipText = "Kijelölt tételekről PRICAT küldése."
        '
        'cmnu_TeteltorzsAdatminoseg
        '
        Me.cmnu_TeteltorzsAdatminoseg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NemHasználtTételekTörléseToolStripMenuItem})
        Me.cmnu_TeteltorzsAdatminoseg.Name = "cmnu_TeteltorzsAdatminoseg"
        Me.cmnu_TeteltorzsAdatminoseg.Size = New System.Drawing.Size(223, 26)
        '
        'NemHasználtTételekTörléseToolStripMenuItem
        '
        Me.NemHasználtTételekTörléseToolStripMenuItem.Name = "NemHasználtTételekTörléseToolStripMenuItem"
        Me.NemHasználtTételekTörléseToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.NemHasználtTételekTörléseToolStripMenuItem.Text = "Nem használt tételek törlése"
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(16, 128)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(2334, 658)
        Me.Usr_datagridview1.TabIndex = 21
        Me.Usr_datagridview1.TorlesMegengedett = False
        Me.Usr_datagridview1.UseWaitCursor = True
        '
        'frm_t_Torzskarbantarto
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(2361, 902)
        Me.Controls.Add(Me.pnl_BalOldaliGombok)
        Me.Controls.Add(Me.cmd_Modositas)
        Me.Controls.Add(Me.cmd_Felvitel)
        Me.Controls.Add(Me.grp_Szures)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.lbl_Felvitel)
        Me.Controls.Add(Me.lbl_Modositas)
        Me.Controls.Add(Me.cmd_Torles)
        Me.Controls.Add(Me.lbl_Torles)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "frm_t_Torzskarbantarto"
        Me.Text = "frm_t_adat"
        Me.UseWaitCursor = True
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnu_teteltorzsImportok.ResumeLayout(False)
        Me.cmnu_VonalkodNyomtatas.ResumeLayout(False)
        Me.grp_Szures.ResumeLayout(False)
        Me.pnl_UgyfelSzerzodesSzuro.ResumeLayout(False)
        Me.pnl_Pt_t_tetel_szures.ResumeLayout(False)
        Me.pnl_Pt_t_tetel_szures.PerformLayout()
        Me.pnl_WebaruhazraSzures.ResumeLayout(False)
        Me.pnl_WebaruhazraSzures.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_BalOldaliGombok.ResumeLayout(False)
        Me.cmnu_Arkezeles.ResumeLayout(False)
        Me.cmnu_WebaruhazIllesztesek.ResumeLayout(False)
        Me.cmnu_RaktarUrites.ResumeLayout(False)
        Me.cmnu_EDI.ResumeLayout(False)
        Me.cmnu_TeteltorzsAdatminoseg.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
