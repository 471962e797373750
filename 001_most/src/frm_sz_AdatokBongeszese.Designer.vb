Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_sz_AdatokBongeszese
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_sz_AdatokBongeszese))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmb_Rontott = New System.Windows.Forms.ComboBox()
        Me.lbl_Rontott = New System.Windows.Forms.Label()
        Me.cmb_HibaJegyCsoport = New System.Windows.Forms.ComboBox()
        Me.lbl_HibajegyCsoport = New System.Windows.Forms.Label()
        Me.chk_Szolgaltatas = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chklst_Tetelcsoport = New System.Windows.Forms.CheckedListBox()
        Me.lnk_TetelcsoportKijelolesForditva = New System.Windows.Forms.LinkLabel()
        Me.cmb_RaforditastVegezte = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Usrcmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.chk_Garancialis = New System.Windows.Forms.CheckBox()
        Me.cmb_Szerviz = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chklst_SzervizStatusz = New System.Windows.Forms.CheckedListBox()
        Me.lnk_SzervizKijelolesForditva = New System.Windows.Forms.LinkLabel()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Nyomtatasok = New System.Windows.Forms.Button()
        Me.cmd_TruckRepair_MercedesExport = New System.Windows.Forms.Button()
        Me.cmb_OsszesitesSzervizesreDatumMezo = New System.Windows.Forms.ComboBox()
        Me.lnk_Idoszak = New System.Windows.Forms.LinkLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tp_HibajegyAlapadatok = New System.Windows.Forms.TabPage()
        Me.usrgrd_pt_v_sz_bejelentetthiba = New most.usr_datagridview()
        Me.cmd_CsatoltFileok = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Usrgrd_Feljegyzesek = New most.usr_datagridview()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.usrgrd_AtvettTetelek = New most.usr_datagridview()
        Me.tp_Raforditasok = New System.Windows.Forms.TabPage()
        Me.Usrgrd_Raforditasok = New most.usr_datagridview()
        Me.tp_RaforditasOsszevonvaSzervizesre = New System.Windows.Forms.TabPage()
        Me.UsrGrd_OsszesitettRaforditasSzervizesre = New most.usr_datagridview()
        Me.tp_MunkalapTortenet = New System.Windows.Forms.TabPage()
        Me.UsrGrd_MunkalapTortenet = New most.usr_datagridview()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.tp_NemKiszamlazottTetelek = New System.Windows.Forms.TabPage()
        Me.usrgrd_NemKiszamlazottTetelek = New most.usr_datagridview()
        Me.cmnu_Nyomtatas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_HibafelveteliLapNyomtatasa = New System.Windows.Forms.ToolStripMenuItem()
        Me.AktuálisSzámlaTávnyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnyagfelhasználásiLapNyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MunkaigazolóLapNyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tp_HibajegyAlapadatok.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.tp_Raforditasok.SuspendLayout()
        Me.tp_RaforditasOsszevonvaSzervizesre.SuspendLayout()
        Me.tp_MunkalapTortenet.SuspendLayout()
        Me.UsrGrd_MunkalapTortenet.SuspendLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_NemKiszamlazottTetelek.SuspendLayout()
        Me.cmnu_Nyomtatas.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1348, 196)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.cmb_Rontott)
        Me.Panel1.Controls.Add(Me.lbl_Rontott)
        Me.Panel1.Controls.Add(Me.cmb_HibaJegyCsoport)
        Me.Panel1.Controls.Add(Me.lbl_HibajegyCsoport)
        Me.Panel1.Controls.Add(Me.chk_Szolgaltatas)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.chklst_Tetelcsoport)
        Me.Panel1.Controls.Add(Me.lnk_TetelcsoportKijelolesForditva)
        Me.Panel1.Controls.Add(Me.cmb_RaforditastVegezte)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Usrcmb_Ugyfel)
        Me.Panel1.Controls.Add(Me.chk_Garancialis)
        Me.Panel1.Controls.Add(Me.cmb_Szerviz)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.chklst_SzervizStatusz)
        Me.Panel1.Controls.Add(Me.lnk_SzervizKijelolesForditva)
        Me.Panel1.Controls.Add(Me.Usr_DatumTolIg1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1342, 177)
        Me.Panel1.TabIndex = 65
        '
        'cmb_Rontott
        '
        Me.cmb_Rontott.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Rontott.FormattingEnabled = True
        Me.cmb_Rontott.Items.AddRange(New Object() {" Mindegy", "Ne mutassa  a rontottakat", "Csak a rontottakat mutasa"})
        Me.cmb_Rontott.Location = New System.Drawing.Point(776, 120)
        Me.cmb_Rontott.Name = "cmb_Rontott"
        Me.cmb_Rontott.Size = New System.Drawing.Size(250, 21)
        Me.cmb_Rontott.TabIndex = 75
        Me.ToolTip1.SetToolTip(Me.cmb_Rontott, "Rontott vagy nem rontott sorokat is mutassa.")
        '
        'lbl_Rontott
        '
        Me.lbl_Rontott.AutoSize = True
        Me.lbl_Rontott.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Rontott.Location = New System.Drawing.Point(776, 104)
        Me.lbl_Rontott.Name = "lbl_Rontott"
        Me.lbl_Rontott.Size = New System.Drawing.Size(74, 13)
        Me.lbl_Rontott.TabIndex = 74
        Me.lbl_Rontott.Text = "Rontott sorok:"
        Me.ToolTip1.SetToolTip(Me.lbl_Rontott, "Rontott vagy nem rontott sorokat is mutassa.")
        '
        'cmb_HibaJegyCsoport
        '
        Me.cmb_HibaJegyCsoport.FormattingEnabled = True
        Me.cmb_HibaJegyCsoport.Location = New System.Drawing.Point(8, 72)
        Me.cmb_HibaJegyCsoport.Name = "cmb_HibaJegyCsoport"
        Me.cmb_HibaJegyCsoport.Size = New System.Drawing.Size(245, 21)
        Me.cmb_HibaJegyCsoport.TabIndex = 73
        '
        'lbl_HibajegyCsoport
        '
        Me.lbl_HibajegyCsoport.AutoSize = True
        Me.lbl_HibajegyCsoport.Location = New System.Drawing.Point(8, 56)
        Me.lbl_HibajegyCsoport.Name = "lbl_HibajegyCsoport"
        Me.lbl_HibajegyCsoport.Size = New System.Drawing.Size(89, 13)
        Me.lbl_HibajegyCsoport.TabIndex = 72
        Me.lbl_HibajegyCsoport.Text = "Hibajegy csoport:"
        '
        'chk_Szolgaltatas
        '
        Me.chk_Szolgaltatas.AutoSize = True
        Me.chk_Szolgaltatas.Checked = True
        Me.chk_Szolgaltatas.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chk_Szolgaltatas.Location = New System.Drawing.Point(776, 80)
        Me.chk_Szolgaltatas.Name = "chk_Szolgaltatas"
        Me.chk_Szolgaltatas.Size = New System.Drawing.Size(118, 17)
        Me.chk_Szolgaltatas.TabIndex = 71
        Me.chk_Szolgaltatas.Text = "Szolgáltatás tételek"
        Me.chk_Szolgaltatas.ThreeState = True
        Me.chk_Szolgaltatas.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(1032, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "Tételcsoport:"
        '
        'chklst_Tetelcsoport
        '
        Me.chklst_Tetelcsoport.BackColor = System.Drawing.SystemColors.Window
        Me.chklst_Tetelcsoport.FormattingEnabled = True
        Me.chklst_Tetelcsoport.Location = New System.Drawing.Point(1032, 24)
        Me.chklst_Tetelcsoport.Name = "chklst_Tetelcsoport"
        Me.chklst_Tetelcsoport.Size = New System.Drawing.Size(214, 109)
        Me.chklst_Tetelcsoport.TabIndex = 69
        '
        'lnk_TetelcsoportKijelolesForditva
        '
        Me.lnk_TetelcsoportKijelolesForditva.AutoSize = True
        Me.lnk_TetelcsoportKijelolesForditva.Location = New System.Drawing.Point(1031, 136)
        Me.lnk_TetelcsoportKijelolesForditva.Name = "lnk_TetelcsoportKijelolesForditva"
        Me.lnk_TetelcsoportKijelolesForditva.Size = New System.Drawing.Size(85, 13)
        Me.lnk_TetelcsoportKijelolesForditva.TabIndex = 70
        Me.lnk_TetelcsoportKijelolesForditva.TabStop = True
        Me.lnk_TetelcsoportKijelolesForditva.Text = "Kijelölés fordítva"
        '
        'cmb_RaforditastVegezte
        '
        Me.cmb_RaforditastVegezte.FormattingEnabled = True
        Me.cmb_RaforditastVegezte.Location = New System.Drawing.Point(776, 24)
        Me.cmb_RaforditastVegezte.Name = "cmb_RaforditastVegezte"
        Me.cmb_RaforditastVegezte.Size = New System.Drawing.Size(245, 21)
        Me.cmb_RaforditastVegezte.TabIndex = 67
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(776, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(149, 13)
        Me.Label3.TabIndex = 66
        Me.Label3.Text = "Ráfordítás beépítést végezte:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Szerviz:"
        '
        'Usrcmb_Ugyfel
        '
        Me.Usrcmb_Ugyfel.Caption = "Kiválaszt:"
        Me.Usrcmb_Ugyfel.FelvitelMegengedett = True
        Me.Usrcmb_Ugyfel.Kotelezo = False
        Me.Usrcmb_Ugyfel.Location = New System.Drawing.Point(8, 104)
        Me.Usrcmb_Ugyfel.ModositasMegengedett = False
        Me.Usrcmb_Ugyfel.Name = "Usrcmb_Ugyfel"
        Me.Usrcmb_Ugyfel.SelectedValue = 0
        Me.Usrcmb_Ugyfel.Size = New System.Drawing.Size(248, 40)
        Me.Usrcmb_Ugyfel.TabIndex = 13
        '
        'chk_Garancialis
        '
        Me.chk_Garancialis.AutoSize = True
        Me.chk_Garancialis.BackColor = System.Drawing.Color.Gold
        Me.chk_Garancialis.Checked = True
        Me.chk_Garancialis.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chk_Garancialis.Location = New System.Drawing.Point(776, 56)
        Me.chk_Garancialis.Name = "chk_Garancialis"
        Me.chk_Garancialis.Size = New System.Drawing.Size(78, 17)
        Me.chk_Garancialis.TabIndex = 14
        Me.chk_Garancialis.Text = "Garancialis"
        Me.chk_Garancialis.ThreeState = True
        Me.chk_Garancialis.UseVisualStyleBackColor = False
        '
        'cmb_Szerviz
        '
        Me.cmb_Szerviz.FormattingEnabled = True
        Me.cmb_Szerviz.Location = New System.Drawing.Point(8, 24)
        Me.cmb_Szerviz.Name = "cmb_Szerviz"
        Me.cmb_Szerviz.Size = New System.Drawing.Size(248, 21)
        Me.cmb_Szerviz.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(272, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Szerviz státusz:"
        '
        'chklst_SzervizStatusz
        '
        Me.chklst_SzervizStatusz.BackColor = System.Drawing.SystemColors.Window
        Me.chklst_SzervizStatusz.FormattingEnabled = True
        Me.chklst_SzervizStatusz.Location = New System.Drawing.Point(272, 24)
        Me.chklst_SzervizStatusz.Name = "chklst_SzervizStatusz"
        Me.chklst_SzervizStatusz.Size = New System.Drawing.Size(248, 109)
        Me.chklst_SzervizStatusz.TabIndex = 1
        '
        'lnk_SzervizKijelolesForditva
        '
        Me.lnk_SzervizKijelolesForditva.AutoSize = True
        Me.lnk_SzervizKijelolesForditva.Location = New System.Drawing.Point(271, 136)
        Me.lnk_SzervizKijelolesForditva.Name = "lnk_SzervizKijelolesForditva"
        Me.lnk_SzervizKijelolesForditva.Size = New System.Drawing.Size(85, 13)
        Me.lnk_SzervizKijelolesForditva.TabIndex = 2
        Me.lnk_SzervizKijelolesForditva.TabStop = True
        Me.lnk_SzervizKijelolesForditva.Text = "Kijelölés fordítva"
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(536, 24)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(224, 64)
        Me.Usr_DatumTolIg1.TabIndex = 65
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(12, 687)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "CTRL+F4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.UseWaitCursor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(16, 623)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 45
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'cmd_Nyomtatasok
        '
        Me.cmd_Nyomtatasok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Nyomtatasok.Image = CType(resources.GetObject("cmd_Nyomtatasok.Image"), System.Drawing.Image)
        Me.cmd_Nyomtatasok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Nyomtatasok.Location = New System.Drawing.Point(160, 312)
        Me.cmd_Nyomtatasok.Name = "cmd_Nyomtatasok"
        Me.cmd_Nyomtatasok.Size = New System.Drawing.Size(144, 48)
        Me.cmd_Nyomtatasok.TabIndex = 55
        Me.cmd_Nyomtatasok.Text = "Nyomtatások"
        Me.cmd_Nyomtatasok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_Nyomtatasok, "Anyag és munkaóra felhasználás")
        Me.cmd_Nyomtatasok.UseVisualStyleBackColor = True
        '
        'cmd_TruckRepair_MercedesExport
        '
        Me.cmd_TruckRepair_MercedesExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_TruckRepair_MercedesExport.Image = CType(resources.GetObject("cmd_TruckRepair_MercedesExport.Image"), System.Drawing.Image)
        Me.cmd_TruckRepair_MercedesExport.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_TruckRepair_MercedesExport.Location = New System.Drawing.Point(120, 623)
        Me.cmd_TruckRepair_MercedesExport.Name = "cmd_TruckRepair_MercedesExport"
        Me.cmd_TruckRepair_MercedesExport.Size = New System.Drawing.Size(96, 64)
        Me.cmd_TruckRepair_MercedesExport.TabIndex = 55
        Me.cmd_TruckRepair_MercedesExport.Text = "Összesítő lista"
        Me.cmd_TruckRepair_MercedesExport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_TruckRepair_MercedesExport, "Részletezett összesítő lista exportálása tabulátorral tagolt szöveges fájlba.")
        Me.cmd_TruckRepair_MercedesExport.UseVisualStyleBackColor = True
        '
        'cmb_OsszesitesSzervizesreDatumMezo
        '
        Me.cmb_OsszesitesSzervizesreDatumMezo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_OsszesitesSzervizesreDatumMezo.FormattingEnabled = True
        Me.cmb_OsszesitesSzervizesreDatumMezo.Items.AddRange(New Object() {"Munkalap kelt szerint szűrve", "Ráfordítás kelt szerint szűrve"})
        Me.cmb_OsszesitesSzervizesreDatumMezo.Location = New System.Drawing.Point(32, 16)
        Me.cmb_OsszesitesSzervizesreDatumMezo.Name = "cmb_OsszesitesSzervizesreDatumMezo"
        Me.cmb_OsszesitesSzervizesreDatumMezo.Size = New System.Drawing.Size(248, 21)
        Me.cmb_OsszesitesSzervizesreDatumMezo.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmb_OsszesitesSzervizesreDatumMezo, "A szűrés a kiválasztott dátum mező alapján történik.")
        '
        'lnk_Idoszak
        '
        Me.lnk_Idoszak.Image = CType(resources.GetObject("lnk_Idoszak.Image"), System.Drawing.Image)
        Me.lnk_Idoszak.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lnk_Idoszak.Location = New System.Drawing.Point(8, 16)
        Me.lnk_Idoszak.Name = "lnk_Idoszak"
        Me.lnk_Idoszak.Padding = New System.Windows.Forms.Padding(0, 0, 16, 0)
        Me.lnk_Idoszak.Size = New System.Drawing.Size(24, 23)
        Me.lnk_Idoszak.TabIndex = 6
        Me.lnk_Idoszak.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lnk_Idoszak, "A szűrés a kiválasztott dátum mező alapján történik.")
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tp_HibajegyAlapadatok)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.tp_Raforditasok)
        Me.TabControl1.Controls.Add(Me.tp_RaforditasOsszevonvaSzervizesre)
        Me.TabControl1.Controls.Add(Me.tp_MunkalapTortenet)
        Me.TabControl1.Controls.Add(Me.tp_NemKiszamlazottTetelek)
        Me.TabControl1.Location = New System.Drawing.Point(8, 216)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1357, 399)
        Me.TabControl1.TabIndex = 53
        '
        'tp_HibajegyAlapadatok
        '
        Me.tp_HibajegyAlapadatok.Controls.Add(Me.usrgrd_pt_v_sz_bejelentetthiba)
        Me.tp_HibajegyAlapadatok.Controls.Add(Me.cmd_Nyomtatasok)
        Me.tp_HibajegyAlapadatok.Controls.Add(Me.cmd_CsatoltFileok)
        Me.tp_HibajegyAlapadatok.Location = New System.Drawing.Point(4, 22)
        Me.tp_HibajegyAlapadatok.Name = "tp_HibajegyAlapadatok"
        Me.tp_HibajegyAlapadatok.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_HibajegyAlapadatok.Size = New System.Drawing.Size(1349, 373)
        Me.tp_HibajegyAlapadatok.TabIndex = 0
        Me.tp_HibajegyAlapadatok.Text = "Hibajegy alapadatok"
        Me.tp_HibajegyAlapadatok.UseVisualStyleBackColor = True
        '
        'usrgrd_pt_v_sz_bejelentetthiba
        '
        Me.usrgrd_pt_v_sz_bejelentetthiba.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.usrgrd_pt_v_sz_bejelentetthiba.BackColor = System.Drawing.Color.Transparent
        Me.usrgrd_pt_v_sz_bejelentetthiba.Location = New System.Drawing.Point(3, 3)
        Me.usrgrd_pt_v_sz_bejelentetthiba.Name = "usrgrd_pt_v_sz_bejelentetthiba"
        Me.usrgrd_pt_v_sz_bejelentetthiba.Size = New System.Drawing.Size(1343, 301)
        Me.usrgrd_pt_v_sz_bejelentetthiba.TabIndex = 0
        Me.usrgrd_pt_v_sz_bejelentetthiba.TorlesMegengedett = False
        '
        'cmd_CsatoltFileok
        '
        Me.cmd_CsatoltFileok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_CsatoltFileok.Image = CType(resources.GetObject("cmd_CsatoltFileok.Image"), System.Drawing.Image)
        Me.cmd_CsatoltFileok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_CsatoltFileok.Location = New System.Drawing.Point(8, 312)
        Me.cmd_CsatoltFileok.Name = "cmd_CsatoltFileok"
        Me.cmd_CsatoltFileok.Size = New System.Drawing.Size(144, 47)
        Me.cmd_CsatoltFileok.TabIndex = 54
        Me.cmd_CsatoltFileok.Text = "Csatolt fájlok"
        Me.cmd_CsatoltFileok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_CsatoltFileok.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Usrgrd_Feljegyzesek)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1349, 373)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Feljegyzések és státuszok"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Usrgrd_Feljegyzesek
        '
        Me.Usrgrd_Feljegyzesek.BackColor = System.Drawing.Color.Transparent
        Me.Usrgrd_Feljegyzesek.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usrgrd_Feljegyzesek.Location = New System.Drawing.Point(3, 3)
        Me.Usrgrd_Feljegyzesek.Name = "Usrgrd_Feljegyzesek"
        Me.Usrgrd_Feljegyzesek.Size = New System.Drawing.Size(1343, 367)
        Me.Usrgrd_Feljegyzesek.TabIndex = 0
        Me.Usrgrd_Feljegyzesek.TorlesMegengedett = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.usrgrd_AtvettTetelek)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1349, 373)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Átvett tétetek"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'usrgrd_AtvettTetelek
        '
        Me.usrgrd_AtvettTetelek.BackColor = System.Drawing.Color.Transparent
        Me.usrgrd_AtvettTetelek.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usrgrd_AtvettTetelek.Location = New System.Drawing.Point(0, 0)
        Me.usrgrd_AtvettTetelek.Name = "usrgrd_AtvettTetelek"
        Me.usrgrd_AtvettTetelek.Size = New System.Drawing.Size(1349, 373)
        Me.usrgrd_AtvettTetelek.TabIndex = 0
        Me.usrgrd_AtvettTetelek.TorlesMegengedett = False
        '
        'tp_Raforditasok
        '
        Me.tp_Raforditasok.Controls.Add(Me.Usrgrd_Raforditasok)
        Me.tp_Raforditasok.Location = New System.Drawing.Point(4, 22)
        Me.tp_Raforditasok.Name = "tp_Raforditasok"
        Me.tp_Raforditasok.Size = New System.Drawing.Size(1349, 373)
        Me.tp_Raforditasok.TabIndex = 3
        Me.tp_Raforditasok.Text = "Ráfordítások"
        Me.tp_Raforditasok.UseVisualStyleBackColor = True
        '
        'Usrgrd_Raforditasok
        '
        Me.Usrgrd_Raforditasok.BackColor = System.Drawing.Color.Transparent
        Me.Usrgrd_Raforditasok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usrgrd_Raforditasok.Location = New System.Drawing.Point(0, 0)
        Me.Usrgrd_Raforditasok.Name = "Usrgrd_Raforditasok"
        Me.Usrgrd_Raforditasok.Size = New System.Drawing.Size(1349, 373)
        Me.Usrgrd_Raforditasok.TabIndex = 0
        Me.Usrgrd_Raforditasok.TorlesMegengedett = False
        '
        'tp_RaforditasOsszevonvaSzervizesre
        '
        Me.tp_RaforditasOsszevonvaSzervizesre.Controls.Add(Me.lnk_Idoszak)
        Me.tp_RaforditasOsszevonvaSzervizesre.Controls.Add(Me.cmb_OsszesitesSzervizesreDatumMezo)
        Me.tp_RaforditasOsszevonvaSzervizesre.Controls.Add(Me.UsrGrd_OsszesitettRaforditasSzervizesre)
        Me.tp_RaforditasOsszevonvaSzervizesre.Location = New System.Drawing.Point(4, 22)
        Me.tp_RaforditasOsszevonvaSzervizesre.Name = "tp_RaforditasOsszevonvaSzervizesre"
        Me.tp_RaforditasOsszevonvaSzervizesre.Size = New System.Drawing.Size(1349, 373)
        Me.tp_RaforditasOsszevonvaSzervizesre.TabIndex = 4
        Me.tp_RaforditasOsszevonvaSzervizesre.Text = "Összesítés szervizesre"
        Me.tp_RaforditasOsszevonvaSzervizesre.UseVisualStyleBackColor = True
        '
        'UsrGrd_OsszesitettRaforditasSzervizesre
        '
        Me.UsrGrd_OsszesitettRaforditasSzervizesre.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UsrGrd_OsszesitettRaforditasSzervizesre.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_OsszesitettRaforditasSzervizesre.Location = New System.Drawing.Point(8, 50)
        Me.UsrGrd_OsszesitettRaforditasSzervizesre.Name = "UsrGrd_OsszesitettRaforditasSzervizesre"
        Me.UsrGrd_OsszesitettRaforditasSzervizesre.Size = New System.Drawing.Size(1333, 317)
        Me.UsrGrd_OsszesitettRaforditasSzervizesre.TabIndex = 0
        Me.UsrGrd_OsszesitettRaforditasSzervizesre.TorlesMegengedett = False
        '
        'tp_MunkalapTortenet
        '
        Me.tp_MunkalapTortenet.Controls.Add(Me.UsrGrd_MunkalapTortenet)
        Me.tp_MunkalapTortenet.Location = New System.Drawing.Point(4, 22)
        Me.tp_MunkalapTortenet.Name = "tp_MunkalapTortenet"
        Me.tp_MunkalapTortenet.Size = New System.Drawing.Size(1349, 373)
        Me.tp_MunkalapTortenet.TabIndex = 5
        Me.tp_MunkalapTortenet.Text = "Munkalap történet"
        Me.tp_MunkalapTortenet.UseVisualStyleBackColor = True
        '
        'UsrGrd_MunkalapTortenet
        '
        Me.UsrGrd_MunkalapTortenet.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_MunkalapTortenet.Controls.Add(Me.BindingNavigator1)
        Me.UsrGrd_MunkalapTortenet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_MunkalapTortenet.Location = New System.Drawing.Point(0, 0)
        Me.UsrGrd_MunkalapTortenet.Name = "UsrGrd_MunkalapTortenet"
        Me.UsrGrd_MunkalapTortenet.Size = New System.Drawing.Size(1349, 373)
        Me.UsrGrd_MunkalapTortenet.TabIndex = 1
        Me.UsrGrd_MunkalapTortenet.TorlesMegengedett = False
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.AutoSize = False
        Me.BindingNavigator1.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator1.CountItem = Nothing
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 348)
        Me.BindingNavigator1.MoveFirstItem = Nothing
        Me.BindingNavigator1.MoveLastItem = Nothing
        Me.BindingNavigator1.MoveNextItem = Nothing
        Me.BindingNavigator1.MovePreviousItem = Nothing
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Nothing
        Me.BindingNavigator1.Size = New System.Drawing.Size(1349, 25)
        Me.BindingNavigator1.TabIndex = 4
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'tp_NemKiszamlazottTetelek
        '
        Me.tp_NemKiszamlazottTetelek.Controls.Add(Me.usrgrd_NemKiszamlazottTetelek)
        Me.tp_NemKiszamlazottTetelek.Location = New System.Drawing.Point(4, 22)
        Me.tp_NemKiszamlazottTetelek.Name = "tp_NemKiszamlazottTetelek"
        Me.tp_NemKiszamlazottTetelek.Size = New System.Drawing.Size(1349, 373)
        Me.tp_NemKiszamlazottTetelek.TabIndex = 6
        Me.tp_NemKiszamlazottTetelek.Text = "Nem kiszámlázott tételek"
        Me.tp_NemKiszamlazottTetelek.UseVisualStyleBackColor = True
        '
        'usrgrd_NemKiszamlazottTetelek
        '
        Me.usrgrd_NemKiszamlazottTetelek.BackColor = System.Drawing.Color.Transparent
        Me.usrgrd_NemKiszamlazottTetelek.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usrgrd_NemKiszamlazottTetelek.Location = New System.Drawing.Point(0, 0)
        Me.usrgrd_NemKiszamlazottTetelek.Name = "usrgrd_NemKiszamlazottTetelek"
        Me.usrgrd_NemKiszamlazottTetelek.Size = New System.Drawing.Size(1349, 373)
        Me.usrgrd_NemKiszamlazottTetelek.TabIndex = 0
        Me.usrgrd_NemKiszamlazottTetelek.TorlesMegengedett = False
        '
        'cmnu_Nyomtatas
        '
        Me.cmnu_Nyomtatas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_HibafelveteliLapNyomtatasa, Me.AktuálisSzámlaTávnyomtatásaToolStripMenuItem, Me.AnyagfelhasználásiLapNyomtatásaToolStripMenuItem, Me.MunkaigazolóLapNyomtatásaToolStripMenuItem})
        Me.cmnu_Nyomtatas.Name = "cmnu_Nyomtatas"
        Me.cmnu_Nyomtatas.Size = New System.Drawing.Size(259, 92)
        '
        'mnu_HibafelveteliLapNyomtatasa
        '
        Me.mnu_HibafelveteliLapNyomtatasa.Name = "mnu_HibafelveteliLapNyomtatasa"
        Me.mnu_HibafelveteliLapNyomtatasa.Size = New System.Drawing.Size(258, 22)
        Me.mnu_HibafelveteliLapNyomtatasa.Text = "Hibafelvételilap nyomtatása"
        '
        'AktuálisSzámlaTávnyomtatásaToolStripMenuItem
        '
        Me.AktuálisSzámlaTávnyomtatásaToolStripMenuItem.Name = "AktuálisSzámlaTávnyomtatásaToolStripMenuItem"
        Me.AktuálisSzámlaTávnyomtatásaToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.AktuálisSzámlaTávnyomtatásaToolStripMenuItem.Text = "Munkalap nyomtatása"
        '
        'AnyagfelhasználásiLapNyomtatásaToolStripMenuItem
        '
        Me.AnyagfelhasználásiLapNyomtatásaToolStripMenuItem.Name = "AnyagfelhasználásiLapNyomtatásaToolStripMenuItem"
        Me.AnyagfelhasználásiLapNyomtatásaToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.AnyagfelhasználásiLapNyomtatásaToolStripMenuItem.Text = "Anyagfelhasználási lap nyomtatása"
        '
        'MunkaigazolóLapNyomtatásaToolStripMenuItem
        '
        Me.MunkaigazolóLapNyomtatásaToolStripMenuItem.Name = "MunkaigazolóLapNyomtatásaToolStripMenuItem"
        Me.MunkaigazolóLapNyomtatásaToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.MunkaigazolóLapNyomtatásaToolStripMenuItem.Text = "Munkaigazoló lap nyomtatása"
        '
        'frm_sz_AdatokBongeszese
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1372, 708)
        Me.Controls.Add(Me.cmd_TruckRepair_MercedesExport)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_sz_AdatokBongeszese"
        Me.Text = "frm_sz_BejelentettHibak"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tp_HibajegyAlapadatok.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.tp_Raforditasok.ResumeLayout(False)
        Me.tp_RaforditasOsszevonvaSzervizesre.ResumeLayout(False)
        Me.tp_MunkalapTortenet.ResumeLayout(False)
        Me.UsrGrd_MunkalapTortenet.ResumeLayout(False)
        Me.UsrGrd_MunkalapTortenet.PerformLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_NemKiszamlazottTetelek.ResumeLayout(False)
        Me.cmnu_Nyomtatas.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chklst_SzervizStatusz As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents lnk_SzervizKijelolesForditva As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tp_HibajegyAlapadatok As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents tp_Raforditasok As System.Windows.Forms.TabPage
    Friend WithEvents usrgrd_pt_v_sz_bejelentetthiba As most.usr_datagridview
    Friend WithEvents Usrgrd_Feljegyzesek As most.usr_datagridview
    Friend WithEvents usrgrd_AtvettTetelek As most.usr_datagridview
    Friend WithEvents Usrgrd_Raforditasok As most.usr_datagridview
    Friend WithEvents cmd_CsatoltFileok As System.Windows.Forms.Button
    Friend WithEvents Usrcmb_Ugyfel As most.usr_ComboKeresovel
    Friend WithEvents chk_Garancialis As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_Nyomtatasok As System.Windows.Forms.Button
    Friend WithEvents cmnu_Nyomtatas As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnu_HibafelveteliLapNyomtatasa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AktuálisSzámlaTávnyomtatásaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmb_Szerviz As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_TruckRepair_MercedesExport As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Usr_DatumTolIg1 As most.usr_DatumTolIg
    Friend WithEvents chk_Szolgaltatas As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chklst_Tetelcsoport As System.Windows.Forms.CheckedListBox
    Friend WithEvents lnk_TetelcsoportKijelolesForditva As System.Windows.Forms.LinkLabel
    Friend WithEvents cmb_RaforditastVegezte As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tp_RaforditasOsszevonvaSzervizesre As System.Windows.Forms.TabPage
    Friend WithEvents UsrGrd_OsszesitettRaforditasSzervizesre As most.usr_datagridview
    Friend WithEvents cmb_OsszesitesSzervizesreDatumMezo As System.Windows.Forms.ComboBox
    Friend WithEvents lnk_Idoszak As System.Windows.Forms.LinkLabel
    Friend WithEvents cmb_HibaJegyCsoport As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_HibajegyCsoport As System.Windows.Forms.Label
    Friend WithEvents AnyagfelhasználásiLapNyomtatásaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tp_MunkalapTortenet As System.Windows.Forms.TabPage
    Friend WithEvents UsrGrd_MunkalapTortenet As most.usr_datagridview
    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents MunkaigazolóLapNyomtatásaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmb_Rontott As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Rontott As System.Windows.Forms.Label
    Friend WithEvents tp_NemKiszamlazottTetelek As System.Windows.Forms.TabPage
    Friend WithEvents usrgrd_NemKiszamlazottTetelek As most.usr_datagridview
End Class
