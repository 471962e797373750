Partial Class frm_B_BejoSzamlaRogzitese
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_B_BejoSzamlaRogzitese))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grp_szamla_targya = New System.Windows.Forms.GroupBox()
        Me.cmb_Koltseghely = New System.Windows.Forms.ComboBox()
        Me.lbl_Koltseghely = New System.Windows.Forms.Label()
        Me.cmb_szamla_targya = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txt_AFAErtekeKonyvvezetesiPenznem4 = New System.Windows.Forms.TextBox()
        Me.txt_BruttoKonyvvezetesiPenznem4 = New System.Windows.Forms.TextBox()
        Me.cmb_AFANaploKod4 = New System.Windows.Forms.ComboBox()
        Me.nud_LevonhatoSz4 = New System.Windows.Forms.NumericUpDown()
        Me.nud_Brutto4 = New System.Windows.Forms.NumericUpDown()
        Me.cmb_AFAkulcs4 = New System.Windows.Forms.ComboBox()
        Me.txt_AFALevonhatoErtekeHUF_osszes = New System.Windows.Forms.TextBox()
        Me.txt_AFAErtekeKonyvvezetesiPenznem_osszes = New System.Windows.Forms.TextBox()
        Me.txt_BruttoKonyvvezetesiPenznem_osszes = New System.Windows.Forms.TextBox()
        Me.lbl_Osszesen = New System.Windows.Forms.Label()
        Me.txt_BruttoErtek = New System.Windows.Forms.TextBox()
        Me.txt_AFAErtekeKonyvvezetesiPenznem3 = New System.Windows.Forms.TextBox()
        Me.txt_AFAErtekeKonyvvezetesiPenznem2 = New System.Windows.Forms.TextBox()
        Me.txt_AFAErtekeKonyvvezetesiPenznem1 = New System.Windows.Forms.TextBox()
        Me.lbl_BruttoKonyvvezetesiPenznem = New System.Windows.Forms.Label()
        Me.txt_BruttoKonyvvezetesiPenznem3 = New System.Windows.Forms.TextBox()
        Me.txt_BruttoKonyvvezetesiPenznem2 = New System.Windows.Forms.TextBox()
        Me.txt_BruttoKonyvvezetesiPenznem1 = New System.Windows.Forms.TextBox()
        Me.cmb_AFANaploKod3 = New System.Windows.Forms.ComboBox()
        Me.cmb_AFANaploKod2 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmb_AFANaploKod1 = New System.Windows.Forms.ComboBox()
        Me.nud_LevonhatoSz3 = New System.Windows.Forms.NumericUpDown()
        Me.nud_LevonhatoSz2 = New System.Windows.Forms.NumericUpDown()
        Me.lbl_AfaErtekeKonyvvezetesiPenznem = New System.Windows.Forms.Label()
        Me.nud_LevonhatoSz1 = New System.Windows.Forms.NumericUpDown()
        Me.nud_Brutto3 = New System.Windows.Forms.NumericUpDown()
        Me.nud_Brutto2 = New System.Windows.Forms.NumericUpDown()
        Me.nud_Brutto1 = New System.Windows.Forms.NumericUpDown()
        Me.cmb_AFAkulcs3 = New System.Windows.Forms.ComboBox()
        Me.cmb_AFAkulcs2 = New System.Windows.Forms.ComboBox()
        Me.cmb_AFAkulcs1 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Usr_ArfolyamBeviteliMezo1 = New most.usr_ArfolyamBeviteliMezo()
        Me.lnk_NavLeker = New System.Windows.Forms.LinkLabel()
        Me.Usrcmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.dtp_FizetesiHatarido = New System.Windows.Forms.DateTimePicker()
        Me.cmb_Penztar = New System.Windows.Forms.ComboBox()
        Me.dtp_TeljesitesDatuma = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lbl_FizetesiMod = New System.Windows.Forms.Label()
        Me.cmb_FizetesiMod = New System.Windows.Forms.ComboBox()
        Me.chk_Fizetve = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.dtp_Kelt = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmb_Penznem = New System.Windows.Forms.ComboBox()
        Me.txt_BejovoSzamlaSorszama_belso = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_BejovoSzamlaSorszama = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chk_PennztarbolKifizesse = New System.Windows.Forms.CheckBox()
        Me.chk_PenztarbizonylatNyomtatasa = New System.Windows.Forms.CheckBox()
        Me.tp_Megjegyzes = New System.Windows.Forms.TabPage()
        Me.txt_Megjegyzes = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grp_IktatasParameterei = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lnk_DokuCsatolasMindigEzLegyen = New System.Windows.Forms.LinkLabel()
        Me.cmb_CimzettFelhasznalo = New System.Windows.Forms.ComboBox()
        Me.cmb_IktatokonyvTargy = New System.Windows.Forms.ComboBox()
        Me.cmb_IktatoKonyv = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Usr_FileSzkennelVagyCsatol1 = New most.usr_FileSzkennelVagyCsatol()
        Me.tp_egyedimezo = New System.Windows.Forms.TabPage()
        Me.Usr_EgyediMezok1 = New most.usr_EgyediMezok()
        Me.tp_NavOnlineSzamla = New System.Windows.Forms.TabPage()
        Me.Usr_NavOnlineSzamlaXmlNezo1 = New most.usr_NavOnlineSzamlaXmlNezo()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grp_szamla_targya.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nud_LevonhatoSz4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Brutto4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_LevonhatoSz3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_LevonhatoSz2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_LevonhatoSz1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Brutto3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Brutto2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Brutto1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.tp_Megjegyzes.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grp_IktatasParameterei.SuspendLayout()
        Me.tp_egyedimezo.SuspendLayout()
        Me.tp_NavOnlineSzamla.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.tp_Megjegyzes)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.tp_egyedimezo)
        Me.TabControl1.Controls.Add(Me.tp_NavOnlineSzamla)
        Me.TabControl1.Location = New System.Drawing.Point(8, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(838, 585)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grp_szamla_targya)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(830, 559)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'grp_szamla_targya
        '
        Me.grp_szamla_targya.Controls.Add(Me.cmb_Koltseghely)
        Me.grp_szamla_targya.Controls.Add(Me.lbl_Koltseghely)
        Me.grp_szamla_targya.Controls.Add(Me.cmb_szamla_targya)
        Me.grp_szamla_targya.Controls.Add(Me.Label15)
        Me.grp_szamla_targya.Location = New System.Drawing.Point(16, 248)
        Me.grp_szamla_targya.Name = "grp_szamla_targya"
        Me.grp_szamla_targya.Size = New System.Drawing.Size(800, 80)
        Me.grp_szamla_targya.TabIndex = 1
        Me.grp_szamla_targya.TabStop = False
        Me.grp_szamla_targya.Text = "Számla részletei"
        '
        'cmb_Koltseghely
        '
        Me.cmb_Koltseghely.FormattingEnabled = True
        Me.cmb_Koltseghely.Location = New System.Drawing.Point(368, 40)
        Me.cmb_Koltseghely.MaxLength = 50
        Me.cmb_Koltseghely.Name = "cmb_Koltseghely"
        Me.cmb_Koltseghely.Size = New System.Drawing.Size(336, 21)
        Me.cmb_Koltseghely.TabIndex = 2
        '
        'lbl_Koltseghely
        '
        Me.lbl_Koltseghely.AutoSize = True
        Me.lbl_Koltseghely.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Koltseghely.Location = New System.Drawing.Point(368, 24)
        Me.lbl_Koltseghely.Name = "lbl_Koltseghely"
        Me.lbl_Koltseghely.Size = New System.Drawing.Size(64, 13)
        Me.lbl_Koltseghely.TabIndex = 1
        Me.lbl_Koltseghely.Text = "Költséghely:"
        '
        'cmb_szamla_targya
        '
        Me.cmb_szamla_targya.FormattingEnabled = True
        Me.cmb_szamla_targya.Location = New System.Drawing.Point(16, 40)
        Me.cmb_szamla_targya.MaxLength = 50
        Me.cmb_szamla_targya.Name = "cmb_szamla_targya"
        Me.cmb_szamla_targya.Size = New System.Drawing.Size(336, 21)
        Me.cmb_szamla_targya.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.Location = New System.Drawing.Point(16, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(243, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Számla tárgya, merendelés sorszáma, stb:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txt_AFAErtekeKonyvvezetesiPenznem4)
        Me.GroupBox2.Controls.Add(Me.txt_BruttoKonyvvezetesiPenznem4)
        Me.GroupBox2.Controls.Add(Me.cmb_AFANaploKod4)
        Me.GroupBox2.Controls.Add(Me.nud_LevonhatoSz4)
        Me.GroupBox2.Controls.Add(Me.nud_Brutto4)
        Me.GroupBox2.Controls.Add(Me.cmb_AFAkulcs4)
        Me.GroupBox2.Controls.Add(Me.txt_AFALevonhatoErtekeHUF_osszes)
        Me.GroupBox2.Controls.Add(Me.txt_AFAErtekeKonyvvezetesiPenznem_osszes)
        Me.GroupBox2.Controls.Add(Me.txt_BruttoKonyvvezetesiPenznem_osszes)
        Me.GroupBox2.Controls.Add(Me.lbl_Osszesen)
        Me.GroupBox2.Controls.Add(Me.txt_BruttoErtek)
        Me.GroupBox2.Controls.Add(Me.txt_AFAErtekeKonyvvezetesiPenznem3)
        Me.GroupBox2.Controls.Add(Me.txt_AFAErtekeKonyvvezetesiPenznem2)
        Me.GroupBox2.Controls.Add(Me.txt_AFAErtekeKonyvvezetesiPenznem1)
        Me.GroupBox2.Controls.Add(Me.lbl_BruttoKonyvvezetesiPenznem)
        Me.GroupBox2.Controls.Add(Me.txt_BruttoKonyvvezetesiPenznem3)
        Me.GroupBox2.Controls.Add(Me.txt_BruttoKonyvvezetesiPenznem2)
        Me.GroupBox2.Controls.Add(Me.txt_BruttoKonyvvezetesiPenznem1)
        Me.GroupBox2.Controls.Add(Me.cmb_AFANaploKod3)
        Me.GroupBox2.Controls.Add(Me.cmb_AFANaploKod2)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.cmb_AFANaploKod1)
        Me.GroupBox2.Controls.Add(Me.nud_LevonhatoSz3)
        Me.GroupBox2.Controls.Add(Me.nud_LevonhatoSz2)
        Me.GroupBox2.Controls.Add(Me.lbl_AfaErtekeKonyvvezetesiPenznem)
        Me.GroupBox2.Controls.Add(Me.nud_LevonhatoSz1)
        Me.GroupBox2.Controls.Add(Me.nud_Brutto3)
        Me.GroupBox2.Controls.Add(Me.nud_Brutto2)
        Me.GroupBox2.Controls.Add(Me.nud_Brutto1)
        Me.GroupBox2.Controls.Add(Me.cmb_AFAkulcs3)
        Me.GroupBox2.Controls.Add(Me.cmb_AFAkulcs2)
        Me.GroupBox2.Controls.Add(Me.cmb_AFAkulcs1)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 336)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(798, 208)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pénzügyi adatok"
        '
        'txt_AFAErtekeKonyvvezetesiPenznem4
        '
        Me.txt_AFAErtekeKonyvvezetesiPenznem4.Location = New System.Drawing.Point(312, 120)
        Me.txt_AFAErtekeKonyvvezetesiPenznem4.Name = "txt_AFAErtekeKonyvvezetesiPenznem4"
        Me.txt_AFAErtekeKonyvvezetesiPenznem4.ReadOnly = True
        Me.txt_AFAErtekeKonyvvezetesiPenznem4.Size = New System.Drawing.Size(104, 20)
        Me.txt_AFAErtekeKonyvvezetesiPenznem4.TabIndex = 31
        Me.txt_AFAErtekeKonyvvezetesiPenznem4.TabStop = False
        Me.txt_AFAErtekeKonyvvezetesiPenznem4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_BruttoKonyvvezetesiPenznem4
        '
        Me.txt_BruttoKonyvvezetesiPenznem4.Location = New System.Drawing.Point(200, 120)
        Me.txt_BruttoKonyvvezetesiPenznem4.Name = "txt_BruttoKonyvvezetesiPenznem4"
        Me.txt_BruttoKonyvvezetesiPenznem4.ReadOnly = True
        Me.txt_BruttoKonyvvezetesiPenznem4.Size = New System.Drawing.Size(104, 20)
        Me.txt_BruttoKonyvvezetesiPenznem4.TabIndex = 30
        Me.txt_BruttoKonyvvezetesiPenznem4.TabStop = False
        Me.txt_BruttoKonyvvezetesiPenznem4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb_AFANaploKod4
        '
        Me.cmb_AFANaploKod4.FormattingEnabled = True
        Me.cmb_AFANaploKod4.Location = New System.Drawing.Point(536, 120)
        Me.cmb_AFANaploKod4.MaxLength = 40
        Me.cmb_AFANaploKod4.Name = "cmb_AFANaploKod4"
        Me.cmb_AFANaploKod4.Size = New System.Drawing.Size(184, 21)
        Me.cmb_AFANaploKod4.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.cmb_AFANaploKod4, "ÁFA bevallás sora")
        '
        'nud_LevonhatoSz4
        '
        Me.nud_LevonhatoSz4.Location = New System.Drawing.Point(424, 120)
        Me.nud_LevonhatoSz4.Name = "nud_LevonhatoSz4"
        Me.nud_LevonhatoSz4.Size = New System.Drawing.Size(104, 20)
        Me.nud_LevonhatoSz4.TabIndex = 32
        Me.nud_LevonhatoSz4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_LevonhatoSz4.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nud_Brutto4
        '
        Me.nud_Brutto4.Location = New System.Drawing.Point(88, 120)
        Me.nud_Brutto4.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nud_Brutto4.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nud_Brutto4.Name = "nud_Brutto4"
        Me.nud_Brutto4.Size = New System.Drawing.Size(104, 20)
        Me.nud_Brutto4.TabIndex = 29
        Me.nud_Brutto4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb_AFAkulcs4
        '
        Me.cmb_AFAkulcs4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_AFAkulcs4.FormattingEnabled = True
        Me.cmb_AFAkulcs4.Location = New System.Drawing.Point(16, 120)
        Me.cmb_AFAkulcs4.Name = "cmb_AFAkulcs4"
        Me.cmb_AFAkulcs4.Size = New System.Drawing.Size(64, 21)
        Me.cmb_AFAkulcs4.TabIndex = 28
        '
        'txt_AFALevonhatoErtekeHUF_osszes
        '
        Me.txt_AFALevonhatoErtekeHUF_osszes.Location = New System.Drawing.Point(424, 168)
        Me.txt_AFALevonhatoErtekeHUF_osszes.Name = "txt_AFALevonhatoErtekeHUF_osszes"
        Me.txt_AFALevonhatoErtekeHUF_osszes.ReadOnly = True
        Me.txt_AFALevonhatoErtekeHUF_osszes.Size = New System.Drawing.Size(104, 20)
        Me.txt_AFALevonhatoErtekeHUF_osszes.TabIndex = 22
        Me.txt_AFALevonhatoErtekeHUF_osszes.TabStop = False
        Me.txt_AFALevonhatoErtekeHUF_osszes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_AFAErtekeKonyvvezetesiPenznem_osszes
        '
        Me.txt_AFAErtekeKonyvvezetesiPenznem_osszes.Location = New System.Drawing.Point(312, 168)
        Me.txt_AFAErtekeKonyvvezetesiPenznem_osszes.Name = "txt_AFAErtekeKonyvvezetesiPenznem_osszes"
        Me.txt_AFAErtekeKonyvvezetesiPenznem_osszes.ReadOnly = True
        Me.txt_AFAErtekeKonyvvezetesiPenznem_osszes.Size = New System.Drawing.Size(104, 20)
        Me.txt_AFAErtekeKonyvvezetesiPenznem_osszes.TabIndex = 21
        Me.txt_AFAErtekeKonyvvezetesiPenznem_osszes.TabStop = False
        Me.txt_AFAErtekeKonyvvezetesiPenznem_osszes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_BruttoKonyvvezetesiPenznem_osszes
        '
        Me.txt_BruttoKonyvvezetesiPenznem_osszes.Location = New System.Drawing.Point(200, 168)
        Me.txt_BruttoKonyvvezetesiPenznem_osszes.Name = "txt_BruttoKonyvvezetesiPenznem_osszes"
        Me.txt_BruttoKonyvvezetesiPenznem_osszes.ReadOnly = True
        Me.txt_BruttoKonyvvezetesiPenznem_osszes.Size = New System.Drawing.Size(104, 20)
        Me.txt_BruttoKonyvvezetesiPenznem_osszes.TabIndex = 20
        Me.txt_BruttoKonyvvezetesiPenznem_osszes.TabStop = False
        Me.txt_BruttoKonyvvezetesiPenznem_osszes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_Osszesen
        '
        Me.lbl_Osszesen.AutoSize = True
        Me.lbl_Osszesen.Location = New System.Drawing.Point(16, 168)
        Me.lbl_Osszesen.Name = "lbl_Osszesen"
        Me.lbl_Osszesen.Size = New System.Drawing.Size(56, 13)
        Me.lbl_Osszesen.TabIndex = 18
        Me.lbl_Osszesen.Text = "Összesen:"
        '
        'txt_BruttoErtek
        '
        Me.txt_BruttoErtek.Location = New System.Drawing.Point(88, 168)
        Me.txt_BruttoErtek.Name = "txt_BruttoErtek"
        Me.txt_BruttoErtek.ReadOnly = True
        Me.txt_BruttoErtek.Size = New System.Drawing.Size(104, 20)
        Me.txt_BruttoErtek.TabIndex = 19
        Me.txt_BruttoErtek.TabStop = False
        Me.txt_BruttoErtek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_AFAErtekeKonyvvezetesiPenznem3
        '
        Me.txt_AFAErtekeKonyvvezetesiPenznem3.Location = New System.Drawing.Point(312, 96)
        Me.txt_AFAErtekeKonyvvezetesiPenznem3.Name = "txt_AFAErtekeKonyvvezetesiPenznem3"
        Me.txt_AFAErtekeKonyvvezetesiPenznem3.ReadOnly = True
        Me.txt_AFAErtekeKonyvvezetesiPenznem3.Size = New System.Drawing.Size(104, 20)
        Me.txt_AFAErtekeKonyvvezetesiPenznem3.TabIndex = 15
        Me.txt_AFAErtekeKonyvvezetesiPenznem3.TabStop = False
        Me.txt_AFAErtekeKonyvvezetesiPenznem3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_AFAErtekeKonyvvezetesiPenznem2
        '
        Me.txt_AFAErtekeKonyvvezetesiPenznem2.Location = New System.Drawing.Point(312, 72)
        Me.txt_AFAErtekeKonyvvezetesiPenznem2.Name = "txt_AFAErtekeKonyvvezetesiPenznem2"
        Me.txt_AFAErtekeKonyvvezetesiPenznem2.ReadOnly = True
        Me.txt_AFAErtekeKonyvvezetesiPenznem2.Size = New System.Drawing.Size(104, 20)
        Me.txt_AFAErtekeKonyvvezetesiPenznem2.TabIndex = 9
        Me.txt_AFAErtekeKonyvvezetesiPenznem2.TabStop = False
        Me.txt_AFAErtekeKonyvvezetesiPenznem2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_AFAErtekeKonyvvezetesiPenznem1
        '
        Me.txt_AFAErtekeKonyvvezetesiPenznem1.Location = New System.Drawing.Point(312, 48)
        Me.txt_AFAErtekeKonyvvezetesiPenznem1.Name = "txt_AFAErtekeKonyvvezetesiPenznem1"
        Me.txt_AFAErtekeKonyvvezetesiPenznem1.ReadOnly = True
        Me.txt_AFAErtekeKonyvvezetesiPenznem1.Size = New System.Drawing.Size(104, 20)
        Me.txt_AFAErtekeKonyvvezetesiPenznem1.TabIndex = 3
        Me.txt_AFAErtekeKonyvvezetesiPenznem1.TabStop = False
        Me.txt_AFAErtekeKonyvvezetesiPenznem1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_BruttoKonyvvezetesiPenznem
        '
        Me.lbl_BruttoKonyvvezetesiPenznem.AutoSize = True
        Me.lbl_BruttoKonyvvezetesiPenznem.Location = New System.Drawing.Point(200, 32)
        Me.lbl_BruttoKonyvvezetesiPenznem.Name = "lbl_BruttoKonyvvezetesiPenznem"
        Me.lbl_BruttoKonyvvezetesiPenznem.Size = New System.Drawing.Size(95, 13)
        Me.lbl_BruttoKonyvvezetesiPenznem.TabIndex = 27
        Me.lbl_BruttoKonyvvezetesiPenznem.Text = "Bruttó érték (XXX):"
        '
        'txt_BruttoKonyvvezetesiPenznem3
        '
        Me.txt_BruttoKonyvvezetesiPenznem3.Location = New System.Drawing.Point(200, 96)
        Me.txt_BruttoKonyvvezetesiPenznem3.Name = "txt_BruttoKonyvvezetesiPenznem3"
        Me.txt_BruttoKonyvvezetesiPenznem3.ReadOnly = True
        Me.txt_BruttoKonyvvezetesiPenznem3.Size = New System.Drawing.Size(104, 20)
        Me.txt_BruttoKonyvvezetesiPenznem3.TabIndex = 14
        Me.txt_BruttoKonyvvezetesiPenznem3.TabStop = False
        Me.txt_BruttoKonyvvezetesiPenznem3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_BruttoKonyvvezetesiPenznem2
        '
        Me.txt_BruttoKonyvvezetesiPenznem2.Location = New System.Drawing.Point(200, 72)
        Me.txt_BruttoKonyvvezetesiPenznem2.Name = "txt_BruttoKonyvvezetesiPenznem2"
        Me.txt_BruttoKonyvvezetesiPenznem2.ReadOnly = True
        Me.txt_BruttoKonyvvezetesiPenznem2.Size = New System.Drawing.Size(104, 20)
        Me.txt_BruttoKonyvvezetesiPenznem2.TabIndex = 8
        Me.txt_BruttoKonyvvezetesiPenznem2.TabStop = False
        Me.txt_BruttoKonyvvezetesiPenznem2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_BruttoKonyvvezetesiPenznem1
        '
        Me.txt_BruttoKonyvvezetesiPenznem1.Location = New System.Drawing.Point(200, 48)
        Me.txt_BruttoKonyvvezetesiPenznem1.Name = "txt_BruttoKonyvvezetesiPenznem1"
        Me.txt_BruttoKonyvvezetesiPenznem1.ReadOnly = True
        Me.txt_BruttoKonyvvezetesiPenznem1.Size = New System.Drawing.Size(104, 20)
        Me.txt_BruttoKonyvvezetesiPenznem1.TabIndex = 2
        Me.txt_BruttoKonyvvezetesiPenznem1.TabStop = False
        Me.txt_BruttoKonyvvezetesiPenznem1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb_AFANaploKod3
        '
        Me.cmb_AFANaploKod3.FormattingEnabled = True
        Me.cmb_AFANaploKod3.Location = New System.Drawing.Point(536, 96)
        Me.cmb_AFANaploKod3.MaxLength = 40
        Me.cmb_AFANaploKod3.Name = "cmb_AFANaploKod3"
        Me.cmb_AFANaploKod3.Size = New System.Drawing.Size(184, 21)
        Me.cmb_AFANaploKod3.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.cmb_AFANaploKod3, "ÁFA bevallás sora")
        '
        'cmb_AFANaploKod2
        '
        Me.cmb_AFANaploKod2.FormattingEnabled = True
        Me.cmb_AFANaploKod2.Location = New System.Drawing.Point(536, 72)
        Me.cmb_AFANaploKod2.MaxLength = 40
        Me.cmb_AFANaploKod2.Name = "cmb_AFANaploKod2"
        Me.cmb_AFANaploKod2.Size = New System.Drawing.Size(184, 21)
        Me.cmb_AFANaploKod2.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmb_AFANaploKod2, "ÁFA bevallás sora")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(536, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "ÁFA napló kód:"
        '
        'cmb_AFANaploKod1
        '
        Me.cmb_AFANaploKod1.FormattingEnabled = True
        Me.cmb_AFANaploKod1.Location = New System.Drawing.Point(536, 48)
        Me.cmb_AFANaploKod1.MaxLength = 40
        Me.cmb_AFANaploKod1.Name = "cmb_AFANaploKod1"
        Me.cmb_AFANaploKod1.Size = New System.Drawing.Size(184, 21)
        Me.cmb_AFANaploKod1.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmb_AFANaploKod1, "ÁFA bevallás sora")
        '
        'nud_LevonhatoSz3
        '
        Me.nud_LevonhatoSz3.Location = New System.Drawing.Point(424, 96)
        Me.nud_LevonhatoSz3.Name = "nud_LevonhatoSz3"
        Me.nud_LevonhatoSz3.Size = New System.Drawing.Size(104, 20)
        Me.nud_LevonhatoSz3.TabIndex = 16
        Me.nud_LevonhatoSz3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_LevonhatoSz3.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nud_LevonhatoSz2
        '
        Me.nud_LevonhatoSz2.Location = New System.Drawing.Point(424, 72)
        Me.nud_LevonhatoSz2.Name = "nud_LevonhatoSz2"
        Me.nud_LevonhatoSz2.Size = New System.Drawing.Size(104, 20)
        Me.nud_LevonhatoSz2.TabIndex = 10
        Me.nud_LevonhatoSz2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_LevonhatoSz2.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lbl_AfaErtekeKonyvvezetesiPenznem
        '
        Me.lbl_AfaErtekeKonyvvezetesiPenznem.AutoSize = True
        Me.lbl_AfaErtekeKonyvvezetesiPenznem.Location = New System.Drawing.Point(312, 32)
        Me.lbl_AfaErtekeKonyvvezetesiPenznem.Name = "lbl_AfaErtekeKonyvvezetesiPenznem"
        Me.lbl_AfaErtekeKonyvvezetesiPenznem.Size = New System.Drawing.Size(93, 13)
        Me.lbl_AfaErtekeKonyvvezetesiPenznem.TabIndex = 14
        Me.lbl_AfaErtekeKonyvvezetesiPenznem.Text = "ÁFA értéke (XXX):"
        '
        'nud_LevonhatoSz1
        '
        Me.nud_LevonhatoSz1.Location = New System.Drawing.Point(424, 48)
        Me.nud_LevonhatoSz1.Name = "nud_LevonhatoSz1"
        Me.nud_LevonhatoSz1.Size = New System.Drawing.Size(104, 20)
        Me.nud_LevonhatoSz1.TabIndex = 4
        Me.nud_LevonhatoSz1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_LevonhatoSz1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nud_Brutto3
        '
        Me.nud_Brutto3.Location = New System.Drawing.Point(88, 96)
        Me.nud_Brutto3.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nud_Brutto3.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nud_Brutto3.Name = "nud_Brutto3"
        Me.nud_Brutto3.Size = New System.Drawing.Size(104, 20)
        Me.nud_Brutto3.TabIndex = 13
        Me.nud_Brutto3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nud_Brutto2
        '
        Me.nud_Brutto2.Location = New System.Drawing.Point(88, 72)
        Me.nud_Brutto2.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nud_Brutto2.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nud_Brutto2.Name = "nud_Brutto2"
        Me.nud_Brutto2.Size = New System.Drawing.Size(104, 20)
        Me.nud_Brutto2.TabIndex = 7
        Me.nud_Brutto2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nud_Brutto1
        '
        Me.nud_Brutto1.Location = New System.Drawing.Point(88, 48)
        Me.nud_Brutto1.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nud_Brutto1.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nud_Brutto1.Name = "nud_Brutto1"
        Me.nud_Brutto1.Size = New System.Drawing.Size(104, 20)
        Me.nud_Brutto1.TabIndex = 1
        Me.nud_Brutto1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb_AFAkulcs3
        '
        Me.cmb_AFAkulcs3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_AFAkulcs3.FormattingEnabled = True
        Me.cmb_AFAkulcs3.Location = New System.Drawing.Point(16, 96)
        Me.cmb_AFAkulcs3.Name = "cmb_AFAkulcs3"
        Me.cmb_AFAkulcs3.Size = New System.Drawing.Size(64, 21)
        Me.cmb_AFAkulcs3.TabIndex = 12
        '
        'cmb_AFAkulcs2
        '
        Me.cmb_AFAkulcs2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_AFAkulcs2.FormattingEnabled = True
        Me.cmb_AFAkulcs2.Location = New System.Drawing.Point(16, 72)
        Me.cmb_AFAkulcs2.Name = "cmb_AFAkulcs2"
        Me.cmb_AFAkulcs2.Size = New System.Drawing.Size(64, 21)
        Me.cmb_AFAkulcs2.TabIndex = 6
        '
        'cmb_AFAkulcs1
        '
        Me.cmb_AFAkulcs1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_AFAkulcs1.FormattingEnabled = True
        Me.cmb_AFAkulcs1.Location = New System.Drawing.Point(16, 48)
        Me.cmb_AFAkulcs1.Name = "cmb_AFAkulcs1"
        Me.cmb_AFAkulcs1.Size = New System.Drawing.Size(64, 21)
        Me.cmb_AFAkulcs1.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(424, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Levonható %:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(88, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Bruttó érték"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "ÁFA kulcs"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.Location = New System.Drawing.Point(16, 152)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(704, 8)
        Me.Panel1.TabIndex = 13
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Usr_ArfolyamBeviteliMezo1)
        Me.GroupBox1.Controls.Add(Me.lnk_NavLeker)
        Me.GroupBox1.Controls.Add(Me.Usrcmb_Ugyfel)
        Me.GroupBox1.Controls.Add(Me.dtp_FizetesiHatarido)
        Me.GroupBox1.Controls.Add(Me.cmb_Penztar)
        Me.GroupBox1.Controls.Add(Me.dtp_TeljesitesDatuma)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.lbl_FizetesiMod)
        Me.GroupBox1.Controls.Add(Me.cmb_FizetesiMod)
        Me.GroupBox1.Controls.Add(Me.chk_Fizetve)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.dtp_Kelt)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.cmb_Penznem)
        Me.GroupBox1.Controls.Add(Me.txt_BejovoSzamlaSorszama_belso)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txt_BejovoSzamlaSorszama)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chk_PennztarbolKifizesse)
        Me.GroupBox1.Controls.Add(Me.chk_PenztarbizonylatNyomtatasa)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(798, 224)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Bejövő számla fejléc adatai"
        '
        'Usr_ArfolyamBeviteliMezo1
        '
        Me.Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamOda = 1.0R
        Me.Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamVissza = 1.0R
        Me.Usr_ArfolyamBeviteliMezo1.Location = New System.Drawing.Point(440, 72)
        Me.Usr_ArfolyamBeviteliMezo1.Name = "Usr_ArfolyamBeviteliMezo1"
        Me.Usr_ArfolyamBeviteliMezo1.Size = New System.Drawing.Size(120, 48)
        Me.Usr_ArfolyamBeviteliMezo1.TabIndex = 37
        '
        'lnk_NavLeker
        '
        Me.lnk_NavLeker.Location = New System.Drawing.Point(411, 24)
        Me.lnk_NavLeker.Name = "lnk_NavLeker"
        Me.lnk_NavLeker.Size = New System.Drawing.Size(149, 15)
        Me.lnk_NavLeker.TabIndex = 36
        Me.lnk_NavLeker.TabStop = True
        Me.lnk_NavLeker.Text = "NAV lekér"
        Me.lnk_NavLeker.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Usrcmb_Ugyfel
        '
        Me.Usrcmb_Ugyfel.Caption = "Kiválaszt:"
        Me.Usrcmb_Ugyfel.FelvitelMegengedett = True
        Me.Usrcmb_Ugyfel.Kotelezo = False
        Me.Usrcmb_Ugyfel.Location = New System.Drawing.Point(16, 24)
        Me.Usrcmb_Ugyfel.ModositasMegengedett = False
        Me.Usrcmb_Ugyfel.Name = "Usrcmb_Ugyfel"
        Me.Usrcmb_Ugyfel.SelectedValue = 0
        Me.Usrcmb_Ugyfel.Size = New System.Drawing.Size(544, 40)
        Me.Usrcmb_Ugyfel.TabIndex = 34
        '
        'dtp_FizetesiHatarido
        '
        Me.dtp_FizetesiHatarido.CustomFormat = "yyyy.MM.dd"
        Me.dtp_FizetesiHatarido.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_FizetesiHatarido.Location = New System.Drawing.Point(576, 136)
        Me.dtp_FizetesiHatarido.Name = "dtp_FizetesiHatarido"
        Me.dtp_FizetesiHatarido.Size = New System.Drawing.Size(176, 20)
        Me.dtp_FizetesiHatarido.TabIndex = 8
        '
        'cmb_Penztar
        '
        Me.cmb_Penztar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Penztar.FormattingEnabled = True
        Me.cmb_Penztar.Location = New System.Drawing.Point(368, 184)
        Me.cmb_Penztar.Name = "cmb_Penztar"
        Me.cmb_Penztar.Size = New System.Drawing.Size(384, 21)
        Me.cmb_Penztar.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.cmb_Penztar, "Amely pénztárból a számla kifizetésre kerül.")
        '
        'dtp_TeljesitesDatuma
        '
        Me.dtp_TeljesitesDatuma.CustomFormat = "yyyy.MM.dd"
        Me.dtp_TeljesitesDatuma.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_TeljesitesDatuma.Location = New System.Drawing.Point(16, 136)
        Me.dtp_TeljesitesDatuma.Name = "dtp_TeljesitesDatuma"
        Me.dtp_TeljesitesDatuma.Size = New System.Drawing.Size(160, 20)
        Me.dtp_TeljesitesDatuma.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label16.Location = New System.Drawing.Point(16, 120)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(105, 13)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "Teljesítés dátum:"
        '
        'lbl_FizetesiMod
        '
        Me.lbl_FizetesiMod.AutoSize = True
        Me.lbl_FizetesiMod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_FizetesiMod.Location = New System.Drawing.Point(368, 120)
        Me.lbl_FizetesiMod.Name = "lbl_FizetesiMod"
        Me.lbl_FizetesiMod.Size = New System.Drawing.Size(81, 13)
        Me.lbl_FizetesiMod.TabIndex = 29
        Me.lbl_FizetesiMod.Text = "Fizetési mód:"
        '
        'cmb_FizetesiMod
        '
        Me.cmb_FizetesiMod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_FizetesiMod.FormattingEnabled = True
        Me.cmb_FizetesiMod.Location = New System.Drawing.Point(368, 136)
        Me.cmb_FizetesiMod.Name = "cmb_FizetesiMod"
        Me.cmb_FizetesiMod.Size = New System.Drawing.Size(192, 21)
        Me.cmb_FizetesiMod.TabIndex = 7
        '
        'chk_Fizetve
        '
        Me.chk_Fizetve.AutoSize = True
        Me.chk_Fizetve.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Fizetve.Location = New System.Drawing.Point(683, 120)
        Me.chk_Fizetve.Name = "chk_Fizetve"
        Me.chk_Fizetve.Size = New System.Drawing.Size(69, 17)
        Me.chk_Fizetve.TabIndex = 9
        Me.chk_Fizetve.Text = "Fizetetve"
        Me.chk_Fizetve.ThreeState = True
        Me.chk_Fizetve.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.Location = New System.Drawing.Point(576, 120)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 13)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Fizetési határidő:"
        '
        'dtp_Kelt
        '
        Me.dtp_Kelt.CustomFormat = "yyyy.MM.dd"
        Me.dtp_Kelt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_Kelt.Location = New System.Drawing.Point(192, 136)
        Me.dtp_Kelt.Name = "dtp_Kelt"
        Me.dtp_Kelt.Size = New System.Drawing.Size(160, 20)
        Me.dtp_Kelt.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.Location = New System.Drawing.Point(192, 120)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 13)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Számla kelt:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.Location = New System.Drawing.Point(368, 72)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Pénznem:"
        '
        'cmb_Penznem
        '
        Me.cmb_Penznem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Penznem.FormattingEnabled = True
        Me.cmb_Penznem.Location = New System.Drawing.Point(368, 88)
        Me.cmb_Penznem.Name = "cmb_Penznem"
        Me.cmb_Penznem.Size = New System.Drawing.Size(64, 21)
        Me.cmb_Penznem.TabIndex = 3
        '
        'txt_BejovoSzamlaSorszama_belso
        '
        Me.txt_BejovoSzamlaSorszama_belso.Location = New System.Drawing.Point(192, 88)
        Me.txt_BejovoSzamlaSorszama_belso.MaxLength = 50
        Me.txt_BejovoSzamlaSorszama_belso.Name = "txt_BejovoSzamlaSorszama_belso"
        Me.txt_BejovoSzamlaSorszama_belso.Size = New System.Drawing.Size(160, 20)
        Me.txt_BejovoSzamlaSorszama_belso.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txt_BejovoSzamlaSorszama_belso, "Ha a sorszám csak szám, akkor a program automatikusan növeli egyel.")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(192, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Belső sorszám:"
        '
        'txt_BejovoSzamlaSorszama
        '
        Me.txt_BejovoSzamlaSorszama.Location = New System.Drawing.Point(16, 88)
        Me.txt_BejovoSzamlaSorszama.MaxLength = 50
        Me.txt_BejovoSzamlaSorszama.Name = "txt_BejovoSzamlaSorszama"
        Me.txt_BejovoSzamlaSorszama.Size = New System.Drawing.Size(160, 20)
        Me.txt_BejovoSzamlaSorszama.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Bejövő számla sorszáma:"
        '
        'chk_PennztarbolKifizesse
        '
        Me.chk_PennztarbolKifizesse.AutoSize = True
        Me.chk_PennztarbolKifizesse.Location = New System.Drawing.Point(368, 168)
        Me.chk_PennztarbolKifizesse.Name = "chk_PennztarbolKifizesse"
        Me.chk_PennztarbolKifizesse.Size = New System.Drawing.Size(120, 17)
        Me.chk_PennztarbolKifizesse.TabIndex = 33
        Me.chk_PennztarbolKifizesse.Text = "Pénztárból kifizetés:"
        Me.chk_PennztarbolKifizesse.UseVisualStyleBackColor = True
        '
        'chk_PenztarbizonylatNyomtatasa
        '
        Me.chk_PenztarbizonylatNyomtatasa.AutoSize = True
        Me.chk_PenztarbizonylatNyomtatasa.Enabled = False
        Me.chk_PenztarbizonylatNyomtatasa.Location = New System.Drawing.Point(504, 168)
        Me.chk_PenztarbizonylatNyomtatasa.Name = "chk_PenztarbizonylatNyomtatasa"
        Me.chk_PenztarbizonylatNyomtatasa.Size = New System.Drawing.Size(161, 17)
        Me.chk_PenztarbizonylatNyomtatasa.TabIndex = 35
        Me.chk_PenztarbizonylatNyomtatasa.Text = "Kiadási bizonylat nyomtatása"
        Me.ToolTip1.SetToolTip(Me.chk_PenztarbizonylatNyomtatasa, "A pénztári kifizetésről bizonylatot is nyomtat.")
        Me.chk_PenztarbizonylatNyomtatasa.UseVisualStyleBackColor = True
        '
        'tp_Megjegyzes
        '
        Me.tp_Megjegyzes.Controls.Add(Me.txt_Megjegyzes)
        Me.tp_Megjegyzes.Location = New System.Drawing.Point(4, 22)
        Me.tp_Megjegyzes.Name = "tp_Megjegyzes"
        Me.tp_Megjegyzes.Padding = New System.Windows.Forms.Padding(10)
        Me.tp_Megjegyzes.Size = New System.Drawing.Size(830, 559)
        Me.tp_Megjegyzes.TabIndex = 4
        Me.tp_Megjegyzes.Text = "Megjegyzés"
        Me.tp_Megjegyzes.UseVisualStyleBackColor = True
        '
        'txt_Megjegyzes
        '
        Me.txt_Megjegyzes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_Megjegyzes.Location = New System.Drawing.Point(10, 10)
        Me.txt_Megjegyzes.Multiline = True
        Me.txt_Megjegyzes.Name = "txt_Megjegyzes"
        Me.txt_Megjegyzes.Size = New System.Drawing.Size(810, 539)
        Me.txt_Megjegyzes.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grp_IktatasParameterei)
        Me.TabPage2.Controls.Add(Me.Usr_FileSzkennelVagyCsatol1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(830, 559)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Dokumentumok csatolása"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grp_IktatasParameterei
        '
        Me.grp_IktatasParameterei.Controls.Add(Me.Label8)
        Me.grp_IktatasParameterei.Controls.Add(Me.Label17)
        Me.grp_IktatasParameterei.Controls.Add(Me.lnk_DokuCsatolasMindigEzLegyen)
        Me.grp_IktatasParameterei.Controls.Add(Me.cmb_CimzettFelhasznalo)
        Me.grp_IktatasParameterei.Controls.Add(Me.cmb_IktatokonyvTargy)
        Me.grp_IktatasParameterei.Controls.Add(Me.cmb_IktatoKonyv)
        Me.grp_IktatasParameterei.Controls.Add(Me.Label18)
        Me.grp_IktatasParameterei.Location = New System.Drawing.Point(16, 192)
        Me.grp_IktatasParameterei.Name = "grp_IktatasParameterei"
        Me.grp_IktatasParameterei.Size = New System.Drawing.Size(800, 200)
        Me.grp_IktatasParameterei.TabIndex = 8
        Me.grp_IktatasParameterei.TabStop = False
        Me.grp_IktatasParameterei.Text = "Iktatás paraméterei"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Iktatókönyv:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label17.Location = New System.Drawing.Point(16, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(122, 13)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Címzett felhasználó:"
        '
        'lnk_DokuCsatolasMindigEzLegyen
        '
        Me.lnk_DokuCsatolasMindigEzLegyen.AutoSize = True
        Me.lnk_DokuCsatolasMindigEzLegyen.Location = New System.Drawing.Point(16, 169)
        Me.lnk_DokuCsatolasMindigEzLegyen.Name = "lnk_DokuCsatolasMindigEzLegyen"
        Me.lnk_DokuCsatolasMindigEzLegyen.Size = New System.Drawing.Size(86, 13)
        Me.lnk_DokuCsatolasMindigEzLegyen.TabIndex = 7
        Me.lnk_DokuCsatolasMindigEzLegyen.TabStop = True
        Me.lnk_DokuCsatolasMindigEzLegyen.Text = "Mindig ez legyen"
        Me.ToolTip1.SetToolTip(Me.lnk_DokuCsatolasMindigEzLegyen, "Következő számla rögzítésekor is ezek az adatok legyenek.")
        '
        'cmb_CimzettFelhasznalo
        '
        Me.cmb_CimzettFelhasznalo.FormattingEnabled = True
        Me.cmb_CimzettFelhasznalo.Location = New System.Drawing.Point(19, 88)
        Me.cmb_CimzettFelhasznalo.Name = "cmb_CimzettFelhasznalo"
        Me.cmb_CimzettFelhasznalo.Size = New System.Drawing.Size(256, 21)
        Me.cmb_CimzettFelhasznalo.TabIndex = 4
        '
        'cmb_IktatokonyvTargy
        '
        Me.cmb_IktatokonyvTargy.FormattingEnabled = True
        Me.cmb_IktatokonyvTargy.Location = New System.Drawing.Point(19, 136)
        Me.cmb_IktatokonyvTargy.Name = "cmb_IktatokonyvTargy"
        Me.cmb_IktatokonyvTargy.Size = New System.Drawing.Size(256, 21)
        Me.cmb_IktatokonyvTargy.TabIndex = 6
        '
        'cmb_IktatoKonyv
        '
        Me.cmb_IktatoKonyv.FormattingEnabled = True
        Me.cmb_IktatoKonyv.Location = New System.Drawing.Point(19, 40)
        Me.cmb_IktatoKonyv.Name = "cmb_IktatoKonyv"
        Me.cmb_IktatoKonyv.Size = New System.Drawing.Size(256, 21)
        Me.cmb_IktatoKonyv.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label18.Location = New System.Drawing.Point(16, 120)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 13)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Tárgy:"
        '
        'Usr_FileSzkennelVagyCsatol1
        '
        Me.Usr_FileSzkennelVagyCsatol1.Location = New System.Drawing.Point(16, 16)
        Me.Usr_FileSzkennelVagyCsatol1.Name = "Usr_FileSzkennelVagyCsatol1"
        Me.Usr_FileSzkennelVagyCsatol1.Size = New System.Drawing.Size(800, 168)
        Me.Usr_FileSzkennelVagyCsatol1.TabIndex = 0
        '
        'tp_egyedimezo
        '
        Me.tp_egyedimezo.Controls.Add(Me.Usr_EgyediMezok1)
        Me.tp_egyedimezo.Location = New System.Drawing.Point(4, 22)
        Me.tp_egyedimezo.Name = "tp_egyedimezo"
        Me.tp_egyedimezo.Size = New System.Drawing.Size(830, 559)
        Me.tp_egyedimezo.TabIndex = 2
        Me.tp_egyedimezo.Text = "Egyedi mezők"
        Me.tp_egyedimezo.UseVisualStyleBackColor = True
        '
        'Usr_EgyediMezok1
        '
        Me.Usr_EgyediMezok1.AutoScroll = True
        Me.Usr_EgyediMezok1.BackColor = System.Drawing.Color.White
        Me.Usr_EgyediMezok1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_EgyediMezok1.Location = New System.Drawing.Point(0, 0)
        Me.Usr_EgyediMezok1.Name = "Usr_EgyediMezok1"
        Me.Usr_EgyediMezok1.Size = New System.Drawing.Size(830, 559)
        Me.Usr_EgyediMezok1.TabIndex = 0
        '
        'tp_NavOnlineSzamla
        '
        Me.tp_NavOnlineSzamla.Controls.Add(Me.Usr_NavOnlineSzamlaXmlNezo1)
        Me.tp_NavOnlineSzamla.Location = New System.Drawing.Point(4, 22)
        Me.tp_NavOnlineSzamla.Name = "tp_NavOnlineSzamla"
        Me.tp_NavOnlineSzamla.Size = New System.Drawing.Size(830, 559)
        Me.tp_NavOnlineSzamla.TabIndex = 3
        Me.tp_NavOnlineSzamla.Text = "NAV Online Számla adatok"
        Me.tp_NavOnlineSzamla.UseVisualStyleBackColor = True
        '
        'Usr_NavOnlineSzamlaXmlNezo1
        '
        Me.Usr_NavOnlineSzamlaXmlNezo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_NavOnlineSzamlaXmlNezo1.Location = New System.Drawing.Point(0, 0)
        Me.Usr_NavOnlineSzamlaXmlNezo1.Name = "Usr_NavOnlineSzamlaXmlNezo1"
        Me.Usr_NavOnlineSzamlaXmlNezo1.Size = New System.Drawing.Size(830, 559)
        Me.Usr_NavOnlineSzamlaXmlNezo1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(571, 661)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(707, 661)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "ENTER"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(571, 613)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 0
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(707, 613)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 1
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "Rendben"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Bejövő számla adatainak rögzítése.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frm_B_BejoSzamlaRogzitese
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(852, 682)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_B_BejoSzamlaRogzitese"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm_B_BejoSzamlaRogzitese"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grp_szamla_targya.ResumeLayout(False)
        Me.grp_szamla_targya.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nud_LevonhatoSz4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Brutto4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_LevonhatoSz3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_LevonhatoSz2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_LevonhatoSz1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Brutto3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Brutto2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Brutto1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tp_Megjegyzes.ResumeLayout(False)
        Me.tp_Megjegyzes.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.grp_IktatasParameterei.ResumeLayout(False)
        Me.grp_IktatasParameterei.PerformLayout()
        Me.tp_egyedimezo.ResumeLayout(False)
        Me.tp_NavOnlineSzamla.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
