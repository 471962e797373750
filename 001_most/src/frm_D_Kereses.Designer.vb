<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_D_Kereses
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_D_Kereses))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Usr_datagridview2 = New most.usr_datagridview()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnl_SorszamTolIg = New System.Windows.Forms.Panel()
        Me.nud_Sorszamig = New System.Windows.Forms.NumericUpDown()
        Me.nud_SorszamTol = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmb_WhereDatumMezo = New System.Windows.Forms.ComboBox()
        Me.txt_TevesIktatas = New System.Windows.Forms.TextBox()
        Me.txt_LejartIrataim = New System.Windows.Forms.TextBox()
        Me.txt_CimzettVagyok = New System.Windows.Forms.TextBox()
        Me.chk_TevesIktatasokatIsMutassa = New System.Windows.Forms.CheckBox()
        Me.cmb_Statusz = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lnk_EnMintIktato = New System.Windows.Forms.LinkLabel()
        Me.lnk_EnMintUgyintezo = New System.Windows.Forms.LinkLabel()
        Me.cmb_JelenlegiUgyintezo = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lnk_En = New System.Windows.Forms.LinkLabel()
        Me.nud_Sorszam = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmb_Cimzett = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmb_Irany = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmb_Iktatokonyv = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmb_IktatastVegezte = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmb_Ugyfel = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmb_Kulcsszo = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmb_Targy = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.tp_IdoszakiOsszesites = New System.Windows.Forms.TabPage()
        Me.UsrGrd_IdosazkiOsszesites = New most.usr_datagridview()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmb_DatumMezo = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmb_Idoszak = New System.Windows.Forms.ComboBox()
        Me.lbl_Csoportosítás = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.UsrDtp_OsszesitesIdoszak = New most.usr_DatumTolIg()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Feljegyzes = New System.Windows.Forms.Button()
        Me.cmd_AdatlapModositas = New System.Windows.Forms.Button()
        Me.cmd_IratLista = New System.Windows.Forms.Button()
        Me.lnk_TevesIktatas = New System.Windows.Forms.LinkLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmd_ElintezesAtadas = New System.Windows.Forms.Button()
        Me.cmd_MegtekintesNaplo = New System.Windows.Forms.Button()
        Me.cmd_CsatoltFileok = New System.Windows.Forms.Button()
        Me.cmd_IktatottDokuraCimkeNyomtat = New System.Windows.Forms.Button()
        Me.lnk_DokumentumokmenteseMappaba = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnl_SorszamTolIg.SuspendLayout()
        CType(Me.nud_Sorszamig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_SorszamTol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Sorszam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_IdoszakiOsszesites.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.tp_IdoszakiOsszesites)
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1388, 486)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Usr_datagridview2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1380, 460)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Keresés"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Usr_datagridview2
        '
        Me.Usr_datagridview2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview2.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview2.Location = New System.Drawing.Point(16, 224)
        Me.Usr_datagridview2.Name = "Usr_datagridview2"
        Me.Usr_datagridview2.Size = New System.Drawing.Size(1348, 222)
        Me.Usr_datagridview2.TabIndex = 1
        Me.Usr_datagridview2.TorlesMegengedett = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.pnl_SorszamTolIg)
        Me.GroupBox1.Controls.Add(Me.cmb_WhereDatumMezo)
        Me.GroupBox1.Controls.Add(Me.txt_TevesIktatas)
        Me.GroupBox1.Controls.Add(Me.txt_LejartIrataim)
        Me.GroupBox1.Controls.Add(Me.txt_CimzettVagyok)
        Me.GroupBox1.Controls.Add(Me.chk_TevesIktatasokatIsMutassa)
        Me.GroupBox1.Controls.Add(Me.cmb_Statusz)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.lnk_EnMintIktato)
        Me.GroupBox1.Controls.Add(Me.lnk_EnMintUgyintezo)
        Me.GroupBox1.Controls.Add(Me.cmb_JelenlegiUgyintezo)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.lnk_En)
        Me.GroupBox1.Controls.Add(Me.nud_Sorszam)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.cmb_Cimzett)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.cmb_Irany)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cmb_Iktatokonyv)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.cmb_IktatastVegezte)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cmb_Ugyfel)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cmb_Kulcsszo)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cmb_Targy)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Usr_DatumTolIg1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1348, 192)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label1.Location = New System.Drawing.Point(696, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "Dátum mező:"
        '
        'pnl_SorszamTolIg
        '
        Me.pnl_SorszamTolIg.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnl_SorszamTolIg.Controls.Add(Me.nud_Sorszamig)
        Me.pnl_SorszamTolIg.Controls.Add(Me.nud_SorszamTol)
        Me.pnl_SorszamTolIg.Controls.Add(Me.Label17)
        Me.pnl_SorszamTolIg.Location = New System.Drawing.Point(922, 24)
        Me.pnl_SorszamTolIg.Name = "pnl_SorszamTolIg"
        Me.pnl_SorszamTolIg.Size = New System.Drawing.Size(182, 151)
        Me.pnl_SorszamTolIg.TabIndex = 59
        '
        'nud_Sorszamig
        '
        Me.nud_Sorszamig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nud_Sorszamig.Location = New System.Drawing.Point(11, 65)
        Me.nud_Sorszamig.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_Sorszamig.Name = "nud_Sorszamig"
        Me.nud_Sorszamig.Size = New System.Drawing.Size(155, 20)
        Me.nud_Sorszamig.TabIndex = 4
        '
        'nud_SorszamTol
        '
        Me.nud_SorszamTol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nud_SorszamTol.Location = New System.Drawing.Point(11, 25)
        Me.nud_SorszamTol.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_SorszamTol.Name = "nud_SorszamTol"
        Me.nud_SorszamTol.Size = New System.Drawing.Size(155, 20)
        Me.nud_SorszamTol.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(103, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Sorszám intervallum:"
        '
        'cmb_WhereDatumMezo
        '
        Me.cmb_WhereDatumMezo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_WhereDatumMezo.FormattingEnabled = True
        Me.cmb_WhereDatumMezo.Items.AddRange(New Object() {"Érkezés-küldés dátuma", "Kelt", "Elintézés határideje", "Elintézés dátuma", "Tévessé tevés dátuma", "Utolsó módosítás dátuma"})
        Me.cmb_WhereDatumMezo.Location = New System.Drawing.Point(696, 96)
        Me.cmb_WhereDatumMezo.Name = "cmb_WhereDatumMezo"
        Me.cmb_WhereDatumMezo.Size = New System.Drawing.Size(200, 21)
        Me.cmb_WhereDatumMezo.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.cmb_WhereDatumMezo, "Szűrés és sorrend ezen dátum mező alapján történjen.")
        '
        'txt_TevesIktatas
        '
        Me.txt_TevesIktatas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_TevesIktatas.BackColor = System.Drawing.Color.White
        Me.txt_TevesIktatas.ForeColor = System.Drawing.Color.Red
        Me.txt_TevesIktatas.Location = New System.Drawing.Point(1224, 160)
        Me.txt_TevesIktatas.Name = "txt_TevesIktatas"
        Me.txt_TevesIktatas.ReadOnly = True
        Me.txt_TevesIktatas.Size = New System.Drawing.Size(114, 20)
        Me.txt_TevesIktatas.TabIndex = 56
        Me.txt_TevesIktatas.Text = "téves iktatás"
        Me.txt_TevesIktatas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txt_TevesIktatas, "Táblázat színeinek jelentése.")
        '
        'txt_LejartIrataim
        '
        Me.txt_LejartIrataim.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_LejartIrataim.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_LejartIrataim.Location = New System.Drawing.Point(1224, 136)
        Me.txt_LejartIrataim.Name = "txt_LejartIrataim"
        Me.txt_LejartIrataim.ReadOnly = True
        Me.txt_LejartIrataim.Size = New System.Drawing.Size(114, 20)
        Me.txt_LejartIrataim.TabIndex = 55
        Me.txt_LejartIrataim.Text = "lejárt irataim"
        Me.txt_LejartIrataim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txt_LejartIrataim, "Táblázat színeinek jelentése.")
        '
        'txt_CimzettVagyok
        '
        Me.txt_CimzettVagyok.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_CimzettVagyok.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CimzettVagyok.Location = New System.Drawing.Point(1224, 112)
        Me.txt_CimzettVagyok.Name = "txt_CimzettVagyok"
        Me.txt_CimzettVagyok.ReadOnly = True
        Me.txt_CimzettVagyok.Size = New System.Drawing.Size(114, 20)
        Me.txt_CimzettVagyok.TabIndex = 54
        Me.txt_CimzettVagyok.Text = "címzett vagyok"
        Me.txt_CimzettVagyok.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txt_CimzettVagyok, "Táblázat színeinek jelentése.")
        '
        'chk_TevesIktatasokatIsMutassa
        '
        Me.chk_TevesIktatasokatIsMutassa.AutoSize = True
        Me.chk_TevesIktatasokatIsMutassa.ForeColor = System.Drawing.Color.Red
        Me.chk_TevesIktatasokatIsMutassa.Location = New System.Drawing.Point(1138, 64)
        Me.chk_TevesIktatasokatIsMutassa.Name = "chk_TevesIktatasokatIsMutassa"
        Me.chk_TevesIktatasokatIsMutassa.Size = New System.Drawing.Size(163, 17)
        Me.chk_TevesIktatasokatIsMutassa.TabIndex = 15
        Me.chk_TevesIktatasokatIsMutassa.TabStop = False
        Me.chk_TevesIktatasokatIsMutassa.Text = "Téves iktatásokat is mutassa"
        Me.chk_TevesIktatasokatIsMutassa.UseVisualStyleBackColor = True
        '
        'cmb_Statusz
        '
        Me.cmb_Statusz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Statusz.FormattingEnabled = True
        Me.cmb_Statusz.Items.AddRange(New Object() {"Összes", "Nem elintézettek", "Késedelmes nem elintézettek", "Elintézettek"})
        Me.cmb_Statusz.Location = New System.Drawing.Point(1138, 40)
        Me.cmb_Statusz.Name = "cmb_Statusz"
        Me.cmb_Statusz.Size = New System.Drawing.Size(208, 21)
        Me.cmb_Statusz.TabIndex = 16
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(1138, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 52
        Me.Label15.Text = "Státusz:"
        '
        'lnk_EnMintIktato
        '
        Me.lnk_EnMintIktato.AutoSize = True
        Me.lnk_EnMintIktato.Location = New System.Drawing.Point(328, 32)
        Me.lnk_EnMintIktato.Name = "lnk_EnMintIktato"
        Me.lnk_EnMintIktato.Size = New System.Drawing.Size(20, 13)
        Me.lnk_EnMintIktato.TabIndex = 4
        Me.lnk_EnMintIktato.TabStop = True
        Me.lnk_EnMintIktato.Text = "Én"
        Me.ToolTip1.SetToolTip(Me.lnk_EnMintIktato, "Csak az általam iktatott dokumentumokat mutasa.")
        '
        'lnk_EnMintUgyintezo
        '
        Me.lnk_EnMintUgyintezo.AutoSize = True
        Me.lnk_EnMintUgyintezo.Location = New System.Drawing.Point(344, 128)
        Me.lnk_EnMintUgyintezo.Name = "lnk_EnMintUgyintezo"
        Me.lnk_EnMintUgyintezo.Size = New System.Drawing.Size(20, 13)
        Me.lnk_EnMintUgyintezo.TabIndex = 8
        Me.lnk_EnMintUgyintezo.TabStop = True
        Me.lnk_EnMintUgyintezo.Text = "Én"
        Me.ToolTip1.SetToolTip(Me.lnk_EnMintUgyintezo, "Csak a jelenleg nálam lévő dokumentumokat mutassa.")
        '
        'cmb_JelenlegiUgyintezo
        '
        Me.cmb_JelenlegiUgyintezo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_JelenlegiUgyintezo.FormattingEnabled = True
        Me.cmb_JelenlegiUgyintezo.Location = New System.Drawing.Point(240, 144)
        Me.cmb_JelenlegiUgyintezo.Name = "cmb_JelenlegiUgyintezo"
        Me.cmb_JelenlegiUgyintezo.Size = New System.Drawing.Size(208, 21)
        Me.cmb_JelenlegiUgyintezo.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(240, 128)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(99, 13)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "Jelenlegi ügyintéző:"
        '
        'lnk_En
        '
        Me.lnk_En.AutoSize = True
        Me.lnk_En.Location = New System.Drawing.Point(288, 80)
        Me.lnk_En.Name = "lnk_En"
        Me.lnk_En.Size = New System.Drawing.Size(20, 13)
        Me.lnk_En.TabIndex = 6
        Me.lnk_En.TabStop = True
        Me.lnk_En.Text = "Én"
        Me.ToolTip1.SetToolTip(Me.lnk_En, "Csak a nekem címzett dokumentumokat mutassa.")
        '
        'nud_Sorszam
        '
        Me.nud_Sorszam.Location = New System.Drawing.Point(16, 144)
        Me.nud_Sorszam.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_Sorszam.Name = "nud_Sorszam"
        Me.nud_Sorszam.Size = New System.Drawing.Size(208, 20)
        Me.nud_Sorszam.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 128)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 13)
        Me.Label13.TabIndex = 45
        Me.Label13.Text = "Sorszám:"
        '
        'cmb_Cimzett
        '
        Me.cmb_Cimzett.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Cimzett.FormattingEnabled = True
        Me.cmb_Cimzett.Location = New System.Drawing.Point(240, 96)
        Me.cmb_Cimzett.Name = "cmb_Cimzett"
        Me.cmb_Cimzett.Size = New System.Drawing.Size(208, 21)
        Me.cmb_Cimzett.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(240, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "Címzett:"
        '
        'cmb_Irany
        '
        Me.cmb_Irany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Irany.FormattingEnabled = True
        Me.cmb_Irany.Location = New System.Drawing.Point(16, 48)
        Me.cmb_Irany.Name = "cmb_Irany"
        Me.cmb_Irany.Size = New System.Drawing.Size(208, 21)
        Me.cmb_Irany.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "Irány:"
        '
        'cmb_Iktatokonyv
        '
        Me.cmb_Iktatokonyv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Iktatokonyv.FormattingEnabled = True
        Me.cmb_Iktatokonyv.Location = New System.Drawing.Point(16, 96)
        Me.cmb_Iktatokonyv.Name = "cmb_Iktatokonyv"
        Me.cmb_Iktatokonyv.Size = New System.Drawing.Size(208, 21)
        Me.cmb_Iktatokonyv.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 80)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 13)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "Iktatókönyv:"
        '
        'cmb_IktatastVegezte
        '
        Me.cmb_IktatastVegezte.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_IktatastVegezte.FormattingEnabled = True
        Me.cmb_IktatastVegezte.Location = New System.Drawing.Point(240, 48)
        Me.cmb_IktatastVegezte.Name = "cmb_IktatastVegezte"
        Me.cmb_IktatastVegezte.Size = New System.Drawing.Size(208, 21)
        Me.cmb_IktatastVegezte.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(240, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Iktatást végezte:"
        '
        'cmb_Ugyfel
        '
        Me.cmb_Ugyfel.FormattingEnabled = True
        Me.cmb_Ugyfel.Location = New System.Drawing.Point(464, 48)
        Me.cmb_Ugyfel.Name = "cmb_Ugyfel"
        Me.cmb_Ugyfel.Size = New System.Drawing.Size(208, 21)
        Me.cmb_Ugyfel.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(464, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Ügyfél:"
        '
        'cmb_Kulcsszo
        '
        Me.cmb_Kulcsszo.FormattingEnabled = True
        Me.cmb_Kulcsszo.Location = New System.Drawing.Point(464, 144)
        Me.cmb_Kulcsszo.MaxLength = 50
        Me.cmb_Kulcsszo.Name = "cmb_Kulcsszo"
        Me.cmb_Kulcsszo.Size = New System.Drawing.Size(208, 21)
        Me.cmb_Kulcsszo.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(464, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Kulcsszó:"
        '
        'cmb_Targy
        '
        Me.cmb_Targy.FormattingEnabled = True
        Me.cmb_Targy.Location = New System.Drawing.Point(464, 96)
        Me.cmb_Targy.Name = "cmb_Targy"
        Me.cmb_Targy.Size = New System.Drawing.Size(208, 21)
        Me.cmb_Targy.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(464, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Tárgy:"
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(688, 24)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(216, 152)
        Me.Usr_DatumTolIg1.TabIndex = 57
        '
        'tp_IdoszakiOsszesites
        '
        Me.tp_IdoszakiOsszesites.Controls.Add(Me.UsrGrd_IdosazkiOsszesites)
        Me.tp_IdoszakiOsszesites.Controls.Add(Me.GroupBox2)
        Me.tp_IdoszakiOsszesites.Location = New System.Drawing.Point(4, 22)
        Me.tp_IdoszakiOsszesites.Name = "tp_IdoszakiOsszesites"
        Me.tp_IdoszakiOsszesites.Size = New System.Drawing.Size(1380, 460)
        Me.tp_IdoszakiOsszesites.TabIndex = 2
        Me.tp_IdoszakiOsszesites.Text = "Időszaki statisztika"
        Me.tp_IdoszakiOsszesites.UseVisualStyleBackColor = True
        '
        'UsrGrd_IdosazkiOsszesites
        '
        Me.UsrGrd_IdosazkiOsszesites.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UsrGrd_IdosazkiOsszesites.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_IdosazkiOsszesites.Location = New System.Drawing.Point(14, 144)
        Me.UsrGrd_IdosazkiOsszesites.Name = "UsrGrd_IdosazkiOsszesites"
        Me.UsrGrd_IdosazkiOsszesites.Size = New System.Drawing.Size(1352, 302)
        Me.UsrGrd_IdosazkiOsszesites.TabIndex = 1
        Me.UsrGrd_IdosazkiOsszesites.TorlesMegengedett = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cmb_DatumMezo)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.cmb_Idoszak)
        Me.GroupBox2.Controls.Add(Me.lbl_Csoportosítás)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.UsrDtp_OsszesitesIdoszak)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 14)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1352, 124)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Szűrés"
        '
        'cmb_DatumMezo
        '
        Me.cmb_DatumMezo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_DatumMezo.FormattingEnabled = True
        Me.cmb_DatumMezo.Items.AddRange(New Object() {"Hét", "Hónap", "Év"})
        Me.cmb_DatumMezo.Location = New System.Drawing.Point(254, 44)
        Me.cmb_DatumMezo.Name = "cmb_DatumMezo"
        Me.cmb_DatumMezo.Size = New System.Drawing.Size(210, 21)
        Me.cmb_DatumMezo.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(251, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Dátum mező:"
        '
        'cmb_Idoszak
        '
        Me.cmb_Idoszak.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Idoszak.FormattingEnabled = True
        Me.cmb_Idoszak.Items.AddRange(New Object() {"Nap", "Hét", "Hónap", "Negyedéf", "Év"})
        Me.cmb_Idoszak.Location = New System.Drawing.Point(481, 44)
        Me.cmb_Idoszak.Name = "cmb_Idoszak"
        Me.cmb_Idoszak.Size = New System.Drawing.Size(137, 21)
        Me.cmb_Idoszak.TabIndex = 3
        '
        'lbl_Csoportosítás
        '
        Me.lbl_Csoportosítás.AutoSize = True
        Me.lbl_Csoportosítás.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Csoportosítás.Location = New System.Drawing.Point(478, 28)
        Me.lbl_Csoportosítás.Name = "lbl_Csoportosítás"
        Me.lbl_Csoportosítás.Size = New System.Drawing.Size(79, 13)
        Me.lbl_Csoportosítás.TabIndex = 2
        Me.lbl_Csoportosítás.Text = "Összevonás:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(17, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Időszak:"
        '
        'UsrDtp_OsszesitesIdoszak
        '
        Me.UsrDtp_OsszesitesIdoszak.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UsrDtp_OsszesitesIdoszak.DatumotIdovelKezelje = False
        Me.UsrDtp_OsszesitesIdoszak.Location = New System.Drawing.Point(20, 44)
        Me.UsrDtp_OsszesitesIdoszak.Name = "UsrDtp_OsszesitesIdoszak"
        Me.UsrDtp_OsszesitesIdoszak.Size = New System.Drawing.Size(218, 54)
        Me.UsrDtp_OsszesitesIdoszak.TabIndex = 0
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cmd_Feljegyzes
        '
        Me.cmd_Feljegyzes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Feljegyzes.Image = CType(resources.GetObject("cmd_Feljegyzes.Image"), System.Drawing.Image)
        Me.cmd_Feljegyzes.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Feljegyzes.Location = New System.Drawing.Point(1166, 518)
        Me.cmd_Feljegyzes.Name = "cmd_Feljegyzes"
        Me.cmd_Feljegyzes.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Feljegyzes.TabIndex = 7
        Me.cmd_Feljegyzes.Text = "Feljegyzés"
        Me.cmd_Feljegyzes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Feljegyzes, "Feljegyzések megtekintése, új feljegyzés írása.")
        Me.cmd_Feljegyzes.UseVisualStyleBackColor = True
        '
        'cmd_AdatlapModositas
        '
        Me.cmd_AdatlapModositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_AdatlapModositas.Image = CType(resources.GetObject("cmd_AdatlapModositas.Image"), System.Drawing.Image)
        Me.cmd_AdatlapModositas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_AdatlapModositas.Location = New System.Drawing.Point(536, 518)
        Me.cmd_AdatlapModositas.Name = "cmd_AdatlapModositas"
        Me.cmd_AdatlapModositas.Size = New System.Drawing.Size(96, 64)
        Me.cmd_AdatlapModositas.TabIndex = 5
        Me.cmd_AdatlapModositas.Text = "Adatlap"
        Me.cmd_AdatlapModositas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_AdatlapModositas, "Lista nyomtatása a fenti dokumentumok alapadatairól.")
        Me.cmd_AdatlapModositas.UseVisualStyleBackColor = True
        '
        'cmd_IratLista
        '
        Me.cmd_IratLista.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_IratLista.Image = CType(resources.GetObject("cmd_IratLista.Image"), System.Drawing.Image)
        Me.cmd_IratLista.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_IratLista.Location = New System.Drawing.Point(328, 518)
        Me.cmd_IratLista.Name = "cmd_IratLista"
        Me.cmd_IratLista.Size = New System.Drawing.Size(96, 64)
        Me.cmd_IratLista.TabIndex = 3
        Me.cmd_IratLista.Text = "Iratlista"
        Me.cmd_IratLista.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_IratLista, "Lista nyomtatása a fenti dokumentumok alapadatairól.")
        Me.cmd_IratLista.UseVisualStyleBackColor = True
        '
        'lnk_TevesIktatas
        '
        Me.lnk_TevesIktatas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_TevesIktatas.Image = CType(resources.GetObject("lnk_TevesIktatas.Image"), System.Drawing.Image)
        Me.lnk_TevesIktatas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnk_TevesIktatas.Location = New System.Drawing.Point(760, 518)
        Me.lnk_TevesIktatas.Name = "lnk_TevesIktatas"
        Me.lnk_TevesIktatas.Size = New System.Drawing.Size(88, 24)
        Me.lnk_TevesIktatas.TabIndex = 6
        Me.lnk_TevesIktatas.TabStop = True
        Me.lnk_TevesIktatas.Text = "Téves iktatás"
        Me.lnk_TevesIktatas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lnk_TevesIktatas, "Aktuális rekord tévessé tétele.")
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(224, 518)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 64)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Elosztás"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button1, "Akik megkapták ezt a dokumentumot.")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmd_ElintezesAtadas
        '
        Me.cmd_ElintezesAtadas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_ElintezesAtadas.Image = CType(resources.GetObject("cmd_ElintezesAtadas.Image"), System.Drawing.Image)
        Me.cmd_ElintezesAtadas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_ElintezesAtadas.Location = New System.Drawing.Point(1269, 518)
        Me.cmd_ElintezesAtadas.Name = "cmd_ElintezesAtadas"
        Me.cmd_ElintezesAtadas.Size = New System.Drawing.Size(136, 64)
        Me.cmd_ElintezesAtadas.TabIndex = 8
        Me.cmd_ElintezesAtadas.Text = "Elintézés / átadás"
        Me.cmd_ElintezesAtadas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_ElintezesAtadas, "Dokumentummal kapcsolatos feladatok elintézése vagy továbbadása.")
        Me.cmd_ElintezesAtadas.UseVisualStyleBackColor = True
        '
        'cmd_MegtekintesNaplo
        '
        Me.cmd_MegtekintesNaplo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_MegtekintesNaplo.Image = CType(resources.GetObject("cmd_MegtekintesNaplo.Image"), System.Drawing.Image)
        Me.cmd_MegtekintesNaplo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_MegtekintesNaplo.Location = New System.Drawing.Point(120, 518)
        Me.cmd_MegtekintesNaplo.Name = "cmd_MegtekintesNaplo"
        Me.cmd_MegtekintesNaplo.Size = New System.Drawing.Size(96, 64)
        Me.cmd_MegtekintesNaplo.TabIndex = 1
        Me.cmd_MegtekintesNaplo.Text = "Megtekintések"
        Me.cmd_MegtekintesNaplo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_MegtekintesNaplo, "Akik látták ezt a dokumentumot.")
        Me.cmd_MegtekintesNaplo.UseVisualStyleBackColor = True
        '
        'cmd_CsatoltFileok
        '
        Me.cmd_CsatoltFileok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_CsatoltFileok.Image = CType(resources.GetObject("cmd_CsatoltFileok.Image"), System.Drawing.Image)
        Me.cmd_CsatoltFileok.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_CsatoltFileok.Location = New System.Drawing.Point(432, 518)
        Me.cmd_CsatoltFileok.Name = "cmd_CsatoltFileok"
        Me.cmd_CsatoltFileok.Size = New System.Drawing.Size(96, 64)
        Me.cmd_CsatoltFileok.TabIndex = 4
        Me.cmd_CsatoltFileok.Text = "Csatolt fájlok"
        Me.cmd_CsatoltFileok.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_CsatoltFileok, "Csatolt fájlok megtekintése")
        Me.cmd_CsatoltFileok.UseVisualStyleBackColor = True
        '
        'cmd_IktatottDokuraCimkeNyomtat
        '
        Me.cmd_IktatottDokuraCimkeNyomtat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_IktatottDokuraCimkeNyomtat.Image = CType(resources.GetObject("cmd_IktatottDokuraCimkeNyomtat.Image"), System.Drawing.Image)
        Me.cmd_IktatottDokuraCimkeNyomtat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_IktatottDokuraCimkeNyomtat.Location = New System.Drawing.Point(640, 518)
        Me.cmd_IktatottDokuraCimkeNyomtat.Name = "cmd_IktatottDokuraCimkeNyomtat"
        Me.cmd_IktatottDokuraCimkeNyomtat.Size = New System.Drawing.Size(96, 64)
        Me.cmd_IktatottDokuraCimkeNyomtat.TabIndex = 32
        Me.cmd_IktatottDokuraCimkeNyomtat.Text = "Címke"
        Me.cmd_IktatottDokuraCimkeNyomtat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_IktatottDokuraCimkeNyomtat, "Iktatott dokumentumra vonalkód címke nyomtatása.")
        Me.cmd_IktatottDokuraCimkeNyomtat.UseVisualStyleBackColor = True
        '
        'lnk_DokumentumokmenteseMappaba
        '
        Me.lnk_DokumentumokmenteseMappaba.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_DokumentumokmenteseMappaba.Location = New System.Drawing.Point(432, 584)
        Me.lnk_DokumentumokmenteseMappaba.Name = "lnk_DokumentumokmenteseMappaba"
        Me.lnk_DokumentumokmenteseMappaba.Size = New System.Drawing.Size(96, 16)
        Me.lnk_DokumentumokmenteseMappaba.TabIndex = 33
        Me.lnk_DokumentumokmenteseMappaba.TabStop = True
        Me.lnk_DokumentumokmenteseMappaba.Text = "Mentés"
        Me.lnk_DokumentumokmenteseMappaba.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lnk_DokumentumokmenteseMappaba, "Összes kijelölt dokumentum csatolt fájljainak mentése mappába.")
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(16, 582)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 31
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
        Me.cmd_Megsem.Location = New System.Drawing.Point(16, 518)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 0
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'frm_D_Kereses
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1416, 606)
        Me.Controls.Add(Me.lnk_DokumentumokmenteseMappaba)
        Me.Controls.Add(Me.cmd_IktatottDokuraCimkeNyomtat)
        Me.Controls.Add(Me.cmd_Feljegyzes)
        Me.Controls.Add(Me.cmd_AdatlapModositas)
        Me.Controls.Add(Me.cmd_IratLista)
        Me.Controls.Add(Me.lnk_TevesIktatas)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmd_ElintezesAtadas)
        Me.Controls.Add(Me.cmd_MegtekintesNaplo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_CsatoltFileok)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frm_D_Kereses"
        Me.Text = "frm_D_Kereses"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnl_SorszamTolIg.ResumeLayout(False)
        Me.pnl_SorszamTolIg.PerformLayout()
        CType(Me.nud_Sorszamig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_SorszamTol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Sorszam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_IdoszakiOsszesites.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cmd_CsatoltFileok As Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_MegtekintesNaplo As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cmb_Targy As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmb_IktatastVegezte As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents cmb_Ugyfel As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents cmb_Kulcsszo As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents cmb_Irany As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents cmb_Iktatokonyv As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Usr_datagridview2 As usr_datagridview
    Friend WithEvents cmb_Cimzett As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents cmd_ElintezesAtadas As Button
    Friend WithEvents lnk_En As LinkLabel
    Friend WithEvents Button1 As Button
    Friend WithEvents lnk_EnMintUgyintezo As LinkLabel
    Friend WithEvents cmb_JelenlegiUgyintezo As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents lnk_EnMintIktato As LinkLabel
    Friend WithEvents cmb_Statusz As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents lnk_TevesIktatas As LinkLabel
    Friend WithEvents cmd_IratLista As Button
    Friend WithEvents cmd_AdatlapModositas As Button
    Friend WithEvents cmd_Feljegyzes As Button
    Friend WithEvents chk_TevesIktatasokatIsMutassa As CheckBox
    Friend WithEvents cmd_IktatottDokuraCimkeNyomtat As Button
    Friend WithEvents txt_LejartIrataim As TextBox
    Friend WithEvents txt_CimzettVagyok As TextBox
    Friend WithEvents txt_TevesIktatas As TextBox
    Friend WithEvents lnk_DokumentumokmenteseMappaba As LinkLabel
    Friend WithEvents Usr_DatumTolIg1 As usr_DatumTolIg
    Friend WithEvents cmb_WhereDatumMezo As ComboBox
    Friend WithEvents tp_IdoszakiOsszesites As TabPage
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents cmb_Idoszak As ComboBox
    Friend WithEvents lbl_Csoportosítás As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents UsrDtp_OsszesitesIdoszak As usr_DatumTolIg
    Friend WithEvents UsrGrd_IdosazkiOsszesites As usr_datagridview
    Friend WithEvents cmb_DatumMezo As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents pnl_SorszamTolIg As Panel
    Friend WithEvents Label17 As Label
    Friend WithEvents nud_Sorszamig As NumericUpDown
    Friend WithEvents nud_SorszamTol As NumericUpDown
    Friend WithEvents nud_Sorszam As NumericUpDown
    Friend WithEvents Label1 As Label
End Class
