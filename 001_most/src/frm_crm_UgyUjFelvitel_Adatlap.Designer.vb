<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_crm_UgyUjFelvitel_Adatlap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_crm_UgyUjFelvitel_Adatlap))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmb_FelFelhasznaloAl = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_FelFelhasznaloCsoportAl = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_Alfolyamat = New System.Windows.Forms.ComboBox()
        Me.lbl_Alfolyamat = New System.Windows.Forms.Label()
        Me.cmb_Fofolyamat = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grp_Ugyfel = New System.Windows.Forms.GroupBox()
        Me.rdo_UfTorzsNelkul_Alapjan = New System.Windows.Forms.RadioButton()
        Me.rdo_UfTorzsNelkul = New System.Windows.Forms.RadioButton()
        Me.Usr_cmbUgyfel = New most.usr_ComboKeresovel()
        Me.lbl_Email = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_Telefon = New System.Windows.Forms.TextBox()
        Me.txt_Nev = New System.Windows.Forms.TextBox()
        Me.txt_Email = New System.Windows.Forms.TextBox()
        Me.lbl_Telefon = New System.Windows.Forms.Label()
        Me.txt_Jegyzet = New System.Windows.Forms.TextBox()
        Me.lbl_Jegyzet = New System.Windows.Forms.Label()
        Me.cmb_FelFelhasznaloFo = New System.Windows.Forms.ComboBox()
        Me.lbl_FelFelhasznalo = New System.Windows.Forms.Label()
        Me.cmb_FelFelhasznaloCsoportFo = New System.Windows.Forms.ComboBox()
        Me.lbl_FelFelhasznaloCsoport = New System.Windows.Forms.Label()
        Me.dtp_Hatarido = New System.Windows.Forms.DateTimePicker()
        Me.lbl_Hatarido = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Usr_EgyediMezok1 = New most.usr_EgyediMezok()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmnu_Gyorsatum = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HolnapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.EgyHétToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KétHétToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HáromHétToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EgyHónapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grp_Ugyfel.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnu_Gyorsatum.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1034, 647)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.cmb_FelFelhasznaloAl)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.cmb_FelFelhasznaloCsoportAl)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.cmb_Alfolyamat)
        Me.TabPage1.Controls.Add(Me.lbl_Alfolyamat)
        Me.TabPage1.Controls.Add(Me.cmb_Fofolyamat)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.grp_Ugyfel)
        Me.TabPage1.Controls.Add(Me.txt_Jegyzet)
        Me.TabPage1.Controls.Add(Me.lbl_Jegyzet)
        Me.TabPage1.Controls.Add(Me.cmb_FelFelhasznaloFo)
        Me.TabPage1.Controls.Add(Me.lbl_FelFelhasznalo)
        Me.TabPage1.Controls.Add(Me.cmb_FelFelhasznaloCsoportFo)
        Me.TabPage1.Controls.Add(Me.lbl_FelFelhasznaloCsoport)
        Me.TabPage1.Controls.Add(Me.dtp_Hatarido)
        Me.TabPage1.Controls.Add(Me.lbl_Hatarido)
        Me.TabPage1.Controls.Add(Me.LinkLabel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1026, 621)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Alapadatok"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(232, 368)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 64)
        Me.Button1.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.Button1, "A főfolyamat felelőse a kiválasztott alfolyamathoz is.")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmb_FelFelhasznaloAl
        '
        Me.cmb_FelFelhasznaloAl.FormattingEnabled = True
        Me.cmb_FelFelhasznaloAl.Location = New System.Drawing.Point(272, 408)
        Me.cmb_FelFelhasznaloAl.Name = "cmb_FelFelhasznaloAl"
        Me.cmb_FelFelhasznaloAl.Size = New System.Drawing.Size(200, 21)
        Me.cmb_FelFelhasznaloAl.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(272, 392)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Alfolyamatért felelős felhasznaló:"
        '
        'cmb_FelFelhasznaloCsoportAl
        '
        Me.cmb_FelFelhasznaloCsoportAl.FormattingEnabled = True
        Me.cmb_FelFelhasznaloCsoportAl.Location = New System.Drawing.Point(272, 368)
        Me.cmb_FelFelhasznaloCsoportAl.Name = "cmb_FelFelhasznaloCsoportAl"
        Me.cmb_FelFelhasznaloCsoportAl.Size = New System.Drawing.Size(200, 21)
        Me.cmb_FelFelhasznaloCsoportAl.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(272, 352)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Alfolyamatért felelős csoport:"
        '
        'cmb_Alfolyamat
        '
        Me.cmb_Alfolyamat.FormattingEnabled = True
        Me.cmb_Alfolyamat.Location = New System.Drawing.Point(24, 320)
        Me.cmb_Alfolyamat.Name = "cmb_Alfolyamat"
        Me.cmb_Alfolyamat.Size = New System.Drawing.Size(448, 21)
        Me.cmb_Alfolyamat.TabIndex = 19
        '
        'lbl_Alfolyamat
        '
        Me.lbl_Alfolyamat.AutoSize = True
        Me.lbl_Alfolyamat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Alfolyamat.Location = New System.Drawing.Point(24, 304)
        Me.lbl_Alfolyamat.Name = "lbl_Alfolyamat"
        Me.lbl_Alfolyamat.Size = New System.Drawing.Size(137, 13)
        Me.lbl_Alfolyamat.TabIndex = 18
        Me.lbl_Alfolyamat.Text = "Alfolyamat elnevezése:"
        '
        'cmb_Fofolyamat
        '
        Me.cmb_Fofolyamat.FormattingEnabled = True
        Me.cmb_Fofolyamat.Location = New System.Drawing.Point(24, 272)
        Me.cmb_Fofolyamat.Name = "cmb_Fofolyamat"
        Me.cmb_Fofolyamat.Size = New System.Drawing.Size(448, 21)
        Me.cmb_Fofolyamat.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 256)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Főfolyamat elnevezése:"
        '
        'grp_Ugyfel
        '
        Me.grp_Ugyfel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Ugyfel.Controls.Add(Me.rdo_UfTorzsNelkul_Alapjan)
        Me.grp_Ugyfel.Controls.Add(Me.rdo_UfTorzsNelkul)
        Me.grp_Ugyfel.Controls.Add(Me.Usr_cmbUgyfel)
        Me.grp_Ugyfel.Controls.Add(Me.lbl_Email)
        Me.grp_Ugyfel.Controls.Add(Me.Label7)
        Me.grp_Ugyfel.Controls.Add(Me.txt_Telefon)
        Me.grp_Ugyfel.Controls.Add(Me.txt_Nev)
        Me.grp_Ugyfel.Controls.Add(Me.txt_Email)
        Me.grp_Ugyfel.Controls.Add(Me.lbl_Telefon)
        Me.grp_Ugyfel.Location = New System.Drawing.Point(24, 24)
        Me.grp_Ugyfel.Name = "grp_Ugyfel"
        Me.grp_Ugyfel.Size = New System.Drawing.Size(985, 216)
        Me.grp_Ugyfel.TabIndex = 15
        Me.grp_Ugyfel.TabStop = False
        Me.grp_Ugyfel.Text = "Ügyfél"
        '
        'rdo_UfTorzsNelkul_Alapjan
        '
        Me.rdo_UfTorzsNelkul_Alapjan.AutoSize = True
        Me.rdo_UfTorzsNelkul_Alapjan.Location = New System.Drawing.Point(432, 24)
        Me.rdo_UfTorzsNelkul_Alapjan.Name = "rdo_UfTorzsNelkul_Alapjan"
        Me.rdo_UfTorzsNelkul_Alapjan.Size = New System.Drawing.Size(197, 17)
        Me.rdo_UfTorzsNelkul_Alapjan.TabIndex = 16
        Me.rdo_UfTorzsNelkul_Alapjan.Text = "Ügyféltörzsből választás vagy felvitel"
        Me.rdo_UfTorzsNelkul_Alapjan.UseVisualStyleBackColor = True
        '
        'rdo_UfTorzsNelkul
        '
        Me.rdo_UfTorzsNelkul.AutoSize = True
        Me.rdo_UfTorzsNelkul.Checked = True
        Me.rdo_UfTorzsNelkul.Location = New System.Drawing.Point(24, 24)
        Me.rdo_UfTorzsNelkul.Name = "rdo_UfTorzsNelkul"
        Me.rdo_UfTorzsNelkul.Size = New System.Drawing.Size(165, 17)
        Me.rdo_UfTorzsNelkul.TabIndex = 15
        Me.rdo_UfTorzsNelkul.TabStop = True
        Me.rdo_UfTorzsNelkul.Text = "Ügyféltörzs nélküli azonosítás"
        Me.rdo_UfTorzsNelkul.UseVisualStyleBackColor = True
        '
        'Usr_cmbUgyfel
        '
        Me.Usr_cmbUgyfel.Caption = "Kiválaszt:"
        Me.Usr_cmbUgyfel.FelvitelMegengedett = False
        Me.Usr_cmbUgyfel.Kotelezo = False
        Me.Usr_cmbUgyfel.Location = New System.Drawing.Point(432, 56)
        Me.Usr_cmbUgyfel.ModositasMegengedett = False
        Me.Usr_cmbUgyfel.Name = "Usr_cmbUgyfel"
        Me.Usr_cmbUgyfel.SelectedValue = 0
        Me.Usr_cmbUgyfel.Size = New System.Drawing.Size(452, 48)
        Me.Usr_cmbUgyfel.TabIndex = 12
        '
        'lbl_Email
        '
        Me.lbl_Email.AutoSize = True
        Me.lbl_Email.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Email.Location = New System.Drawing.Point(22, 57)
        Me.lbl_Email.Name = "lbl_Email"
        Me.lbl_Email.Size = New System.Drawing.Size(41, 13)
        Me.lbl_Email.TabIndex = 8
        Me.lbl_Email.Text = "Email:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(24, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Név:"
        '
        'txt_Telefon
        '
        Me.txt_Telefon.Location = New System.Drawing.Point(24, 120)
        Me.txt_Telefon.Name = "txt_Telefon"
        Me.txt_Telefon.Size = New System.Drawing.Size(376, 20)
        Me.txt_Telefon.TabIndex = 9
        '
        'txt_Nev
        '
        Me.txt_Nev.Location = New System.Drawing.Point(24, 168)
        Me.txt_Nev.Name = "txt_Nev"
        Me.txt_Nev.Size = New System.Drawing.Size(376, 20)
        Me.txt_Nev.TabIndex = 13
        '
        'txt_Email
        '
        Me.txt_Email.Location = New System.Drawing.Point(25, 73)
        Me.txt_Email.Name = "txt_Email"
        Me.txt_Email.Size = New System.Drawing.Size(376, 20)
        Me.txt_Email.TabIndex = 10
        '
        'lbl_Telefon
        '
        Me.lbl_Telefon.AutoSize = True
        Me.lbl_Telefon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Telefon.Location = New System.Drawing.Point(24, 104)
        Me.lbl_Telefon.Name = "lbl_Telefon"
        Me.lbl_Telefon.Size = New System.Drawing.Size(54, 13)
        Me.lbl_Telefon.TabIndex = 11
        Me.lbl_Telefon.Text = "Telefon:"
        '
        'txt_Jegyzet
        '
        Me.txt_Jegyzet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Jegyzet.Location = New System.Drawing.Point(25, 504)
        Me.txt_Jegyzet.Multiline = True
        Me.txt_Jegyzet.Name = "txt_Jegyzet"
        Me.txt_Jegyzet.Size = New System.Drawing.Size(984, 98)
        Me.txt_Jegyzet.TabIndex = 7
        '
        'lbl_Jegyzet
        '
        Me.lbl_Jegyzet.AutoSize = True
        Me.lbl_Jegyzet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Jegyzet.Location = New System.Drawing.Point(24, 488)
        Me.lbl_Jegyzet.Name = "lbl_Jegyzet"
        Me.lbl_Jegyzet.Size = New System.Drawing.Size(54, 13)
        Me.lbl_Jegyzet.TabIndex = 6
        Me.lbl_Jegyzet.Text = "Jegyzet:"
        '
        'cmb_FelFelhasznaloFo
        '
        Me.cmb_FelFelhasznaloFo.FormattingEnabled = True
        Me.cmb_FelFelhasznaloFo.Location = New System.Drawing.Point(24, 408)
        Me.cmb_FelFelhasznaloFo.Name = "cmb_FelFelhasznaloFo"
        Me.cmb_FelFelhasznaloFo.Size = New System.Drawing.Size(200, 21)
        Me.cmb_FelFelhasznaloFo.TabIndex = 5
        '
        'lbl_FelFelhasznalo
        '
        Me.lbl_FelFelhasznalo.AutoSize = True
        Me.lbl_FelFelhasznalo.Location = New System.Drawing.Point(24, 392)
        Me.lbl_FelFelhasznalo.Name = "lbl_FelFelhasznalo"
        Me.lbl_FelFelhasznalo.Size = New System.Drawing.Size(129, 13)
        Me.lbl_FelFelhasznalo.TabIndex = 4
        Me.lbl_FelFelhasznalo.Text = "Főfolyamatért felhasznaló:"
        '
        'cmb_FelFelhasznaloCsoportFo
        '
        Me.cmb_FelFelhasznaloCsoportFo.FormattingEnabled = True
        Me.cmb_FelFelhasznaloCsoportFo.Location = New System.Drawing.Point(24, 368)
        Me.cmb_FelFelhasznaloCsoportFo.Name = "cmb_FelFelhasznaloCsoportFo"
        Me.cmb_FelFelhasznaloCsoportFo.Size = New System.Drawing.Size(200, 21)
        Me.cmb_FelFelhasznaloCsoportFo.TabIndex = 3
        '
        'lbl_FelFelhasznaloCsoport
        '
        Me.lbl_FelFelhasznaloCsoport.AutoSize = True
        Me.lbl_FelFelhasznaloCsoport.Location = New System.Drawing.Point(24, 352)
        Me.lbl_FelFelhasznaloCsoport.Name = "lbl_FelFelhasznaloCsoport"
        Me.lbl_FelFelhasznaloCsoport.Size = New System.Drawing.Size(144, 13)
        Me.lbl_FelFelhasznaloCsoport.TabIndex = 2
        Me.lbl_FelFelhasznaloCsoport.Text = "Főfolyamatért felelős csoport:"
        '
        'dtp_Hatarido
        '
        Me.dtp_Hatarido.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_Hatarido.Location = New System.Drawing.Point(24, 456)
        Me.dtp_Hatarido.Name = "dtp_Hatarido"
        Me.dtp_Hatarido.ShowCheckBox = True
        Me.dtp_Hatarido.Size = New System.Drawing.Size(200, 20)
        Me.dtp_Hatarido.TabIndex = 1
        '
        'lbl_Hatarido
        '
        Me.lbl_Hatarido.AutoSize = True
        Me.lbl_Hatarido.Location = New System.Drawing.Point(24, 440)
        Me.lbl_Hatarido.Name = "lbl_Hatarido"
        Me.lbl_Hatarido.Size = New System.Drawing.Size(50, 13)
        Me.lbl_Hatarido.TabIndex = 0
        Me.lbl_Hatarido.Text = "Határidő:"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(152, 440)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(72, 23)
        Me.LinkLabel1.TabIndex = 25
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Gyorsdátum"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.LinkLabel1, "Aktuális dátumhoz fix érték hozzáadása.")
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Usr_EgyediMezok1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1026, 621)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Egyedi mezők"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Usr_EgyediMezok1
        '
        Me.Usr_EgyediMezok1.AutoScroll = True
        Me.Usr_EgyediMezok1.BackColor = System.Drawing.Color.White
        Me.Usr_EgyediMezok1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_EgyediMezok1.Location = New System.Drawing.Point(3, 3)
        Me.Usr_EgyediMezok1.Name = "Usr_EgyediMezok1"
        Me.Usr_EgyediMezok1.Size = New System.Drawing.Size(1020, 615)
        Me.Usr_EgyediMezok1.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(776, 722)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 16)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "ESC"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Green
        Me.Label9.Location = New System.Drawing.Point(912, 722)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 16)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "ENTER"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(776, 674)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 46
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Adatok eldobása.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(912, 674)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 47
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "Mentés"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Adatok rögzítése.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 1
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cmnu_Gyorsatum
        '
        Me.cmnu_Gyorsatum.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HolnapToolStripMenuItem, Me.ToolStripMenuItem2, Me.EgyHétToolStripMenuItem, Me.KétHétToolStripMenuItem, Me.HáromHétToolStripMenuItem, Me.ToolStripMenuItem1, Me.EgyHónapToolStripMenuItem})
        Me.cmnu_Gyorsatum.Name = "ContextMenuStrip1"
        Me.cmnu_Gyorsatum.Size = New System.Drawing.Size(132, 126)
        '
        'HolnapToolStripMenuItem
        '
        Me.HolnapToolStripMenuItem.Name = "HolnapToolStripMenuItem"
        Me.HolnapToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.HolnapToolStripMenuItem.Text = "Holnap"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(128, 6)
        '
        'EgyHétToolStripMenuItem
        '
        Me.EgyHétToolStripMenuItem.Name = "EgyHétToolStripMenuItem"
        Me.EgyHétToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.EgyHétToolStripMenuItem.Text = "Egy hét"
        '
        'KétHétToolStripMenuItem
        '
        Me.KétHétToolStripMenuItem.Name = "KétHétToolStripMenuItem"
        Me.KétHétToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.KétHétToolStripMenuItem.Text = "Két hét"
        '
        'HáromHétToolStripMenuItem
        '
        Me.HáromHétToolStripMenuItem.Name = "HáromHétToolStripMenuItem"
        Me.HáromHétToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.HáromHétToolStripMenuItem.Text = "Három hét"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(128, 6)
        '
        'EgyHónapToolStripMenuItem
        '
        Me.EgyHónapToolStripMenuItem.Name = "EgyHónapToolStripMenuItem"
        Me.EgyHónapToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.EgyHónapToolStripMenuItem.Text = "Egy hónap"
        '
        'frm_crm_UjUgy_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(1058, 751)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frm_crm_UjUgy_Adatlap"
        Me.ShowInTaskbar = False
        Me.Text = "frm_crm_UjUgy"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.grp_Ugyfel.ResumeLayout(False)
        Me.grp_Ugyfel.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnu_Gyorsatum.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As Windows.Forms.TabControl
    Friend WithEvents TabPage1 As Windows.Forms.TabPage
    Friend WithEvents dtp_Hatarido As Windows.Forms.DateTimePicker
    Friend WithEvents lbl_Hatarido As Windows.Forms.Label
    Friend WithEvents TabPage2 As Windows.Forms.TabPage
    Friend WithEvents grp_Ugyfel As Windows.Forms.GroupBox
    Friend WithEvents rdo_UfTorzsNelkul_Alapjan As Windows.Forms.RadioButton
    Friend WithEvents rdo_UfTorzsNelkul As Windows.Forms.RadioButton
    Friend WithEvents Usr_cmbUgyfel As usr_ComboKeresovel
    Friend WithEvents lbl_Email As Windows.Forms.Label
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents txt_Telefon As Windows.Forms.TextBox
    Friend WithEvents txt_Nev As Windows.Forms.TextBox
    Friend WithEvents txt_Email As Windows.Forms.TextBox
    Friend WithEvents lbl_Telefon As Windows.Forms.Label
    Friend WithEvents txt_Jegyzet As Windows.Forms.TextBox
    Friend WithEvents lbl_Jegyzet As Windows.Forms.Label
    Friend WithEvents cmb_FelFelhasznaloFo As Windows.Forms.ComboBox
    Friend WithEvents lbl_FelFelhasznalo As Windows.Forms.Label
    Friend WithEvents cmb_FelFelhasznaloCsoportFo As Windows.Forms.ComboBox
    Friend WithEvents lbl_FelFelhasznaloCsoport As Windows.Forms.Label
    Friend WithEvents Usr_EgyediMezok1 As usr_EgyediMezok
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents Label9 As Windows.Forms.Label
    Friend WithEvents cmd_Megsem As Windows.Forms.Button
    Friend WithEvents cmd_Rendben As Windows.Forms.Button
    Friend WithEvents tmr_Load As Windows.Forms.Timer
    Friend WithEvents ErrorProvider1 As Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As Windows.Forms.ToolTip
    Friend WithEvents cmb_Alfolyamat As Windows.Forms.ComboBox
    Friend WithEvents lbl_Alfolyamat As Windows.Forms.Label
    Friend WithEvents cmb_Fofolyamat As Windows.Forms.ComboBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents Button1 As Windows.Forms.Button
    Friend WithEvents cmb_FelFelhasznaloAl As Windows.Forms.ComboBox
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents cmb_FelFelhasznaloCsoportAl As Windows.Forms.ComboBox
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents LinkLabel1 As Windows.Forms.LinkLabel
    Friend WithEvents cmnu_Gyorsatum As Windows.Forms.ContextMenuStrip
    Friend WithEvents HolnapToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As Windows.Forms.ToolStripSeparator
    Friend WithEvents EgyHétToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents KétHétToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents HáromHétToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As Windows.Forms.ToolStripSeparator
    Friend WithEvents EgyHónapToolStripMenuItem As Windows.Forms.ToolStripMenuItem
End Class
