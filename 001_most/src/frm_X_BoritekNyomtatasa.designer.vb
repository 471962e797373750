<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_X_BoritekNyomtatasa
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_X_BoritekNyomtatasa))
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmd_Font = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_Cim = New System.Windows.Forms.TextBox()
        Me.cmb_EgyebSzoveg = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grp_Boritekmerete = New System.Windows.Forms.GroupBox()
        Me.lnk_BoritekAlapertelmezettnek = New System.Windows.Forms.LinkLabel()
        Me.pct_LA4 = New System.Windows.Forms.PictureBox()
        Me.pct_C5 = New System.Windows.Forms.PictureBox()
        Me.pct_C6 = New System.Windows.Forms.PictureBox()
        Me.rdo_LA4_3 = New System.Windows.Forms.RadioButton()
        Me.rdo_C5_2 = New System.Windows.Forms.RadioButton()
        Me.rdo_C6_1 = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lnk_BoritekNyomtatoKivalasztasa = New System.Windows.Forms.LinkLabel()
        Me.chk_DijHitelezveNyomtatasaBoritekon = New System.Windows.Forms.CheckBox()
        Me.grp_Felado = New System.Windows.Forms.GroupBox()
        Me.chk_LogoNyomtatasBoritekon = New System.Windows.Forms.CheckBox()
        Me.rdo_FeladoFelhasznaloCimetNeNyomtassa_2 = New System.Windows.Forms.RadioButton()
        Me.rdo_FeladoFelhasznaloCime_1 = New System.Windows.Forms.RadioButton()
        Me.rdo_FeladoEgyebSzoveg_3 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.set_sql_txt_feladoEgyediCimeBoritekon = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nud_EltolasY = New System.Windows.Forms.NumericUpDown()
        Me.nud_EltolasX = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lnk_FeladobeallitasainakRogzitese = New System.Windows.Forms.LinkLabel()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lnk_Elonezet = New System.Windows.Forms.LinkLabel()
        Me.chk_CimzettKapcsolattartoNevenekNyomtatasa = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grp_Boritekmerete.SuspendLayout()
        CType(Me.pct_LA4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_C5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_C6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grp_Felado.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nud_EltolasY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_EltolasX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Megsem.Location = New System.Drawing.Point(216, 578)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 3
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Image = CType(resources.GetObject("cmd_Rendben.Image"), System.Drawing.Image)
        Me.cmd_Rendben.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Rendben.Location = New System.Drawing.Point(352, 578)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(128, 47)
        Me.cmd_Rendben.TabIndex = 4
        Me.cmd_Rendben.Text = "Nyomtat"
        Me.cmd_Rendben.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(467, 545)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.grp_Boritekmerete)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(459, 477)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Adatok"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmd_Font)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txt_Cim)
        Me.GroupBox1.Controls.Add(Me.cmb_EgyebSzoveg)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 144)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 296)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nyomtatandó adatok"
        '
        'cmd_Font
        '
        Me.cmd_Font.Image = CType(resources.GetObject("cmd_Font.Image"), System.Drawing.Image)
        Me.cmd_Font.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Font.Location = New System.Drawing.Point(24, 248)
        Me.cmd_Font.Name = "cmd_Font"
        Me.cmd_Font.Size = New System.Drawing.Size(168, 32)
        Me.cmd_Font.TabIndex = 6
        Me.cmd_Font.Text = "Betütípus beállítása"
        Me.cmd_Font.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_Font, "Betütípus kiválasztása")
        Me.cmd_Font.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Címzés:"
        '
        'txt_Cim
        '
        Me.txt_Cim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_Cim.Location = New System.Drawing.Point(24, 48)
        Me.txt_Cim.Multiline = True
        Me.txt_Cim.Name = "txt_Cim"
        Me.txt_Cim.Size = New System.Drawing.Size(360, 136)
        Me.txt_Cim.TabIndex = 1
        '
        'cmb_EgyebSzoveg
        '
        Me.cmb_EgyebSzoveg.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmb_EgyebSzoveg.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_EgyebSzoveg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmb_EgyebSzoveg.FormattingEnabled = True
        Me.cmb_EgyebSzoveg.Items.AddRange(New Object() {"SZÁMLALEVÉL", "DÍJBEKÉRŐLEVÉL"})
        Me.cmb_EgyebSzoveg.Location = New System.Drawing.Point(24, 216)
        Me.cmb_EgyebSzoveg.MaxLength = 50
        Me.cmb_EgyebSzoveg.Name = "cmb_EgyebSzoveg"
        Me.cmb_EgyebSzoveg.Size = New System.Drawing.Size(360, 21)
        Me.cmb_EgyebSzoveg.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 200)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(209, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Egyéb szöveg a boríték bal alsó sarkában:"
        '
        'grp_Boritekmerete
        '
        Me.grp_Boritekmerete.Controls.Add(Me.lnk_BoritekAlapertelmezettnek)
        Me.grp_Boritekmerete.Controls.Add(Me.pct_LA4)
        Me.grp_Boritekmerete.Controls.Add(Me.pct_C5)
        Me.grp_Boritekmerete.Controls.Add(Me.pct_C6)
        Me.grp_Boritekmerete.Controls.Add(Me.rdo_LA4_3)
        Me.grp_Boritekmerete.Controls.Add(Me.rdo_C5_2)
        Me.grp_Boritekmerete.Controls.Add(Me.rdo_C6_1)
        Me.grp_Boritekmerete.Location = New System.Drawing.Point(24, 24)
        Me.grp_Boritekmerete.Name = "grp_Boritekmerete"
        Me.grp_Boritekmerete.Size = New System.Drawing.Size(408, 112)
        Me.grp_Boritekmerete.TabIndex = 4
        Me.grp_Boritekmerete.TabStop = False
        Me.grp_Boritekmerete.Text = "Boríték mérete"
        '
        'lnk_BoritekAlapertelmezettnek
        '
        Me.lnk_BoritekAlapertelmezettnek.AutoSize = True
        Me.lnk_BoritekAlapertelmezettnek.Location = New System.Drawing.Point(24, 88)
        Me.lnk_BoritekAlapertelmezettnek.Name = "lnk_BoritekAlapertelmezettnek"
        Me.lnk_BoritekAlapertelmezettnek.Size = New System.Drawing.Size(140, 13)
        Me.lnk_BoritekAlapertelmezettnek.TabIndex = 6
        Me.lnk_BoritekAlapertelmezettnek.TabStop = True
        Me.lnk_BoritekAlapertelmezettnek.Text = "Beállítás alapértelmezettnek"
        Me.ToolTip1.SetToolTip(Me.lnk_BoritekAlapertelmezettnek, "A most kiválasztott boríték legyen legközelebb automatikusan bejelölve.")
        '
        'pct_LA4
        '
        Me.pct_LA4.Image = CType(resources.GetObject("pct_LA4.Image"), System.Drawing.Image)
        Me.pct_LA4.Location = New System.Drawing.Point(272, 48)
        Me.pct_LA4.Name = "pct_LA4"
        Me.pct_LA4.Size = New System.Drawing.Size(45, 22)
        Me.pct_LA4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_LA4.TabIndex = 5
        Me.pct_LA4.TabStop = False
        '
        'pct_C5
        '
        Me.pct_C5.Image = CType(resources.GetObject("pct_C5.Image"), System.Drawing.Image)
        Me.pct_C5.Location = New System.Drawing.Point(152, 48)
        Me.pct_C5.Name = "pct_C5"
        Me.pct_C5.Size = New System.Drawing.Size(42, 30)
        Me.pct_C5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_C5.TabIndex = 4
        Me.pct_C5.TabStop = False
        '
        'pct_C6
        '
        Me.pct_C6.Image = CType(resources.GetObject("pct_C6.Image"), System.Drawing.Image)
        Me.pct_C6.Location = New System.Drawing.Point(24, 48)
        Me.pct_C6.Name = "pct_C6"
        Me.pct_C6.Size = New System.Drawing.Size(33, 23)
        Me.pct_C6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_C6.TabIndex = 3
        Me.pct_C6.TabStop = False
        '
        'rdo_LA4_3
        '
        Me.rdo_LA4_3.AutoSize = True
        Me.rdo_LA4_3.Location = New System.Drawing.Point(272, 24)
        Me.rdo_LA4_3.Name = "rdo_LA4_3"
        Me.rdo_LA4_3.Size = New System.Drawing.Size(109, 17)
        Me.rdo_LA4_3.TabIndex = 2
        Me.rdo_LA4_3.Text = "LA4, 110*220 mm"
        Me.rdo_LA4_3.UseVisualStyleBackColor = True
        '
        'rdo_C5_2
        '
        Me.rdo_C5_2.AutoSize = True
        Me.rdo_C5_2.Location = New System.Drawing.Point(152, 24)
        Me.rdo_C5_2.Name = "rdo_C5_2"
        Me.rdo_C5_2.Size = New System.Drawing.Size(103, 17)
        Me.rdo_C5_2.TabIndex = 1
        Me.rdo_C5_2.Text = "C5, 162*229 mm"
        Me.rdo_C5_2.UseVisualStyleBackColor = True
        '
        'rdo_C6_1
        '
        Me.rdo_C6_1.AutoSize = True
        Me.rdo_C6_1.Checked = True
        Me.rdo_C6_1.Location = New System.Drawing.Point(24, 24)
        Me.rdo_C6_1.Name = "rdo_C6_1"
        Me.rdo_C6_1.Size = New System.Drawing.Size(103, 17)
        Me.rdo_C6_1.TabIndex = 0
        Me.rdo_C6_1.TabStop = True
        Me.rdo_C6_1.Text = "C6, 114*162 mm"
        Me.rdo_C6_1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(459, 519)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Egyéb"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.chk_CimzettKapcsolattartoNevenekNyomtatasa)
        Me.Panel1.Controls.Add(Me.lnk_BoritekNyomtatoKivalasztasa)
        Me.Panel1.Controls.Add(Me.chk_DijHitelezveNyomtatasaBoritekon)
        Me.Panel1.Controls.Add(Me.grp_Felado)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(459, 519)
        Me.Panel1.TabIndex = 17
        '
        'lnk_BoritekNyomtatoKivalasztasa
        '
        Me.lnk_BoritekNyomtatoKivalasztasa.AutoSize = True
        Me.lnk_BoritekNyomtatoKivalasztasa.Location = New System.Drawing.Point(16, 480)
        Me.lnk_BoritekNyomtatoKivalasztasa.Name = "lnk_BoritekNyomtatoKivalasztasa"
        Me.lnk_BoritekNyomtatoKivalasztasa.Size = New System.Drawing.Size(113, 13)
        Me.lnk_BoritekNyomtatoKivalasztasa.TabIndex = 14
        Me.lnk_BoritekNyomtatoKivalasztasa.TabStop = True
        Me.lnk_BoritekNyomtatoKivalasztasa.Text = "Nyomtató kiválasztása"
        '
        'chk_DijHitelezveNyomtatasaBoritekon
        '
        Me.chk_DijHitelezveNyomtatasaBoritekon.AutoSize = True
        Me.chk_DijHitelezveNyomtatasaBoritekon.Location = New System.Drawing.Point(16, 432)
        Me.chk_DijHitelezveNyomtatasaBoritekon.Name = "chk_DijHitelezveNyomtatasaBoritekon"
        Me.chk_DijHitelezveNyomtatasaBoritekon.Size = New System.Drawing.Size(208, 17)
        Me.chk_DijHitelezveNyomtatasaBoritekon.TabIndex = 16
        Me.chk_DijHitelezveNyomtatasaBoritekon.Text = "Díj hitelezve szövegdoboz nyomtatása"
        Me.ToolTip1.SetToolTip(Me.chk_DijHitelezveNyomtatasaBoritekon, "A bélyeg helyére Díj hitelezve vagy külföldi esetén Taxe Percue szöveg nyomtatása" &
        ".")
        Me.chk_DijHitelezveNyomtatasaBoritekon.UseVisualStyleBackColor = True
        '
        'grp_Felado
        '
        Me.grp_Felado.Controls.Add(Me.chk_LogoNyomtatasBoritekon)
        Me.grp_Felado.Controls.Add(Me.rdo_FeladoFelhasznaloCimetNeNyomtassa_2)
        Me.grp_Felado.Controls.Add(Me.rdo_FeladoFelhasznaloCime_1)
        Me.grp_Felado.Controls.Add(Me.rdo_FeladoEgyebSzoveg_3)
        Me.grp_Felado.Controls.Add(Me.Label4)
        Me.grp_Felado.Controls.Add(Me.set_sql_txt_feladoEgyediCimeBoritekon)
        Me.grp_Felado.Location = New System.Drawing.Point(16, 16)
        Me.grp_Felado.Name = "grp_Felado"
        Me.grp_Felado.Size = New System.Drawing.Size(408, 240)
        Me.grp_Felado.TabIndex = 13
        Me.grp_Felado.TabStop = False
        Me.grp_Felado.Text = "Feladó"
        '
        'chk_LogoNyomtatasBoritekon
        '
        Me.chk_LogoNyomtatasBoritekon.AutoSize = True
        Me.chk_LogoNyomtatasBoritekon.Location = New System.Drawing.Point(24, 208)
        Me.chk_LogoNyomtatasBoritekon.Name = "chk_LogoNyomtatasBoritekon"
        Me.chk_LogoNyomtatasBoritekon.Size = New System.Drawing.Size(357, 17)
        Me.chk_LogoNyomtatasBoritekon.TabIndex = 12
        Me.chk_LogoNyomtatasBoritekon.Text = "Logó nyomtatása, ha a Fájl / Cégadatok menüpont alatt be van állítva"
        Me.chk_LogoNyomtatasBoritekon.UseVisualStyleBackColor = True
        '
        'rdo_FeladoFelhasznaloCimetNeNyomtassa_2
        '
        Me.rdo_FeladoFelhasznaloCimetNeNyomtassa_2.AutoSize = True
        Me.rdo_FeladoFelhasznaloCimetNeNyomtassa_2.Location = New System.Drawing.Point(24, 56)
        Me.rdo_FeladoFelhasznaloCimetNeNyomtassa_2.Name = "rdo_FeladoFelhasznaloCimetNeNyomtassa_2"
        Me.rdo_FeladoFelhasznaloCimetNeNyomtassa_2.Size = New System.Drawing.Size(190, 17)
        Me.rdo_FeladoFelhasznaloCimetNeNyomtassa_2.TabIndex = 11
        Me.rdo_FeladoFelhasznaloCimetNeNyomtassa_2.TabStop = True
        Me.rdo_FeladoFelhasznaloCimetNeNyomtassa_2.Text = "A feladóhoz ne nyomtasson semmit"
        Me.rdo_FeladoFelhasznaloCimetNeNyomtassa_2.UseVisualStyleBackColor = True
        '
        'rdo_FeladoFelhasznaloCime_1
        '
        Me.rdo_FeladoFelhasznaloCime_1.AutoSize = True
        Me.rdo_FeladoFelhasznaloCime_1.Checked = True
        Me.rdo_FeladoFelhasznaloCime_1.Location = New System.Drawing.Point(24, 32)
        Me.rdo_FeladoFelhasznaloCime_1.Name = "rdo_FeladoFelhasznaloCime_1"
        Me.rdo_FeladoFelhasznaloCime_1.Size = New System.Drawing.Size(192, 17)
        Me.rdo_FeladoFelhasznaloCime_1.TabIndex = 10
        Me.rdo_FeladoFelhasznaloCime_1.TabStop = True
        Me.rdo_FeladoFelhasznaloCime_1.Text = "Felhasználó adatainál beállított cím"
        Me.rdo_FeladoFelhasznaloCime_1.UseVisualStyleBackColor = True
        '
        'rdo_FeladoEgyebSzoveg_3
        '
        Me.rdo_FeladoEgyebSzoveg_3.AutoSize = True
        Me.rdo_FeladoEgyebSzoveg_3.Location = New System.Drawing.Point(24, 80)
        Me.rdo_FeladoEgyebSzoveg_3.Name = "rdo_FeladoEgyebSzoveg_3"
        Me.rdo_FeladoEgyebSzoveg_3.Size = New System.Drawing.Size(313, 17)
        Me.rdo_FeladoEgyebSzoveg_3.TabIndex = 9
        Me.rdo_FeladoEgyebSzoveg_3.Text = "A boríték bal felső sorában a feladóhoz ez a szöveg kerüljön:"
        Me.rdo_FeladoEgyebSzoveg_3.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 13)
        Me.Label4.TabIndex = 8
        '
        'set_sql_txt_feladoEgyediCimeBoritekon
        '
        Me.set_sql_txt_feladoEgyediCimeBoritekon.Location = New System.Drawing.Point(48, 104)
        Me.set_sql_txt_feladoEgyediCimeBoritekon.Multiline = True
        Me.set_sql_txt_feladoEgyediCimeBoritekon.Name = "set_sql_txt_feladoEgyediCimeBoritekon"
        Me.set_sql_txt_feladoEgyediCimeBoritekon.ReadOnly = True
        Me.set_sql_txt_feladoEgyediCimeBoritekon.Size = New System.Drawing.Size(336, 88)
        Me.set_sql_txt_feladoEgyediCimeBoritekon.TabIndex = 7
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nud_EltolasY)
        Me.GroupBox2.Controls.Add(Me.nud_EltolasX)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 262)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(408, 128)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pozícionálás"
        '
        'nud_EltolasY
        '
        Me.nud_EltolasY.Location = New System.Drawing.Point(24, 96)
        Me.nud_EltolasY.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nud_EltolasY.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.nud_EltolasY.Name = "nud_EltolasY"
        Me.nud_EltolasY.Size = New System.Drawing.Size(192, 20)
        Me.nud_EltolasY.TabIndex = 7
        '
        'nud_EltolasX
        '
        Me.nud_EltolasX.Location = New System.Drawing.Point(24, 48)
        Me.nud_EltolasX.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nud_EltolasX.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.nud_EltolasX.Name = "nud_EltolasX"
        Me.nud_EltolasX.Size = New System.Drawing.Size(192, 20)
        Me.nud_EltolasX.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Eltolás Y irányban (mm):"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Eltolás X irányban (mm):"
        '
        'lnk_FeladobeallitasainakRogzitese
        '
        Me.lnk_FeladobeallitasainakRogzitese.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_FeladobeallitasainakRogzitese.AutoSize = True
        Me.lnk_FeladobeallitasainakRogzitese.Location = New System.Drawing.Point(16, 602)
        Me.lnk_FeladobeallitasainakRogzitese.Name = "lnk_FeladobeallitasainakRogzitese"
        Me.lnk_FeladobeallitasainakRogzitese.Size = New System.Drawing.Size(107, 13)
        Me.lnk_FeladobeallitasainakRogzitese.TabIndex = 12
        Me.lnk_FeladobeallitasainakRogzitese.TabStop = True
        Me.lnk_FeladobeallitasainakRogzitese.Text = "Beállítások rögzítése"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lnk_Elonezet
        '
        Me.lnk_Elonezet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_Elonezet.AutoSize = True
        Me.lnk_Elonezet.Location = New System.Drawing.Point(16, 578)
        Me.lnk_Elonezet.Name = "lnk_Elonezet"
        Me.lnk_Elonezet.Size = New System.Drawing.Size(48, 13)
        Me.lnk_Elonezet.TabIndex = 6
        Me.lnk_Elonezet.TabStop = True
        Me.lnk_Elonezet.Text = "Előnézet"
        '
        'chk_CimzettKapcsolattartoNevenekNyomtatasa
        '
        Me.chk_CimzettKapcsolattartoNevenekNyomtatasa.AutoSize = True
        Me.chk_CimzettKapcsolattartoNevenekNyomtatasa.Location = New System.Drawing.Point(16, 409)
        Me.chk_CimzettKapcsolattartoNevenekNyomtatasa.Name = "chk_CimzettKapcsolattartoNevenekNyomtatasa"
        Me.chk_CimzettKapcsolattartoNevenekNyomtatasa.Size = New System.Drawing.Size(216, 17)
        Me.chk_CimzettKapcsolattartoNevenekNyomtatasa.TabIndex = 17
        Me.chk_CimzettKapcsolattartoNevenekNyomtatasa.Text = "Címzett kapcsolattartó neve nyomtatása"
        Me.ToolTip1.SetToolTip(Me.chk_CimzettKapcsolattartoNevenekNyomtatasa, "A bélyeg helyére Díj hitelezve vagy külföldi esetén Taxe Percue szöveg nyomtatása" &
        ".")
        Me.chk_CimzettKapcsolattartoNevenekNyomtatasa.UseVisualStyleBackColor = True
        '
        'frm_X_BoritekNyomtatasa
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(497, 640)
        Me.Controls.Add(Me.lnk_FeladobeallitasainakRogzitese)
        Me.Controls.Add(Me.lnk_Elonezet)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_X_BoritekNyomtatasa"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Boríték nyomtatása"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grp_Boritekmerete.ResumeLayout(False)
        Me.grp_Boritekmerete.PerformLayout()
        CType(Me.pct_LA4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_C5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_C6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grp_Felado.ResumeLayout(False)
        Me.grp_Felado.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nud_EltolasY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_EltolasX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_Cim As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents cmb_EgyebSzoveg As ComboBox
    Friend WithEvents grp_Boritekmerete As GroupBox
    Friend WithEvents pct_C5 As PictureBox
    Friend WithEvents pct_C6 As PictureBox
    Friend WithEvents rdo_LA4_3 As RadioButton
    Friend WithEvents rdo_C5_2 As RadioButton
    Friend WithEvents rdo_C6_1 As RadioButton
    Friend WithEvents pct_LA4 As PictureBox
    Friend WithEvents lnk_BoritekAlapertelmezettnek As LinkLabel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents grp_Felado As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents set_sql_txt_feladoEgyediCimeBoritekon As TextBox
    Friend WithEvents rdo_FeladoFelhasznaloCimetNeNyomtassa_2 As RadioButton
    Friend WithEvents rdo_FeladoFelhasznaloCime_1 As RadioButton
    Friend WithEvents rdo_FeladoEgyebSzoveg_3 As RadioButton
    Friend WithEvents lnk_FeladobeallitasainakRogzitese As LinkLabel
    Friend WithEvents lnk_BoritekNyomtatoKivalasztasa As LinkLabel
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents nud_EltolasY As NumericUpDown
    Friend WithEvents nud_EltolasX As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents chk_LogoNyomtatasBoritekon As CheckBox
    Friend WithEvents chk_DijHitelezveNyomtatasaBoritekon As CheckBox
    Friend WithEvents lnk_Elonezet As LinkLabel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmd_Font As Button
    Friend WithEvents chk_CimzettKapcsolattartoNevenekNyomtatasa As CheckBox
End Class
