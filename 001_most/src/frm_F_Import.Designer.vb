<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_F_Import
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_F_Import))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtp_Tol = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmb_Penznem = New System.Windows.Forms.ComboBox()
        Me.cmb_Raktar = New System.Windows.Forms.ComboBox()
        Me.chk_MennyisegeketIs = New System.Windows.Forms.CheckBox()
        Me.pct_szamlak = New System.Windows.Forms.PictureBox()
        Me.pct_szallitok = New System.Windows.Forms.PictureBox()
        Me.pct_dijbekerok = New System.Windows.Forms.PictureBox()
        Me.pct_ugyfelek = New System.Windows.Forms.PictureBox()
        Me.pct_tetelek = New System.Windows.Forms.PictureBox()
        Me.chk_szamlak = New System.Windows.Forms.CheckBox()
        Me.chk_szallitok = New System.Windows.Forms.CheckBox()
        Me.chk_dijbekerok = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chk_t_ugyfelek = New System.Windows.Forms.CheckBox()
        Me.chk_t_tetelek = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lnk_Info = New System.Windows.Forms.LinkLabel()
        Me.lnk_Kivalasztas = New System.Windows.Forms.LinkLabel()
        Me.txt_Adatallomanyneve = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Usr_ProgressBar1 = New most.usr_ProgressBar()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pct_szamlak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_szallitok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_dijbekerok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_ugyfelek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_tetelek, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(713, 660)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(705, 634)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.dtp_Tol)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cmb_Penznem)
        Me.GroupBox2.Controls.Add(Me.cmb_Raktar)
        Me.GroupBox2.Controls.Add(Me.chk_MennyisegeketIs)
        Me.GroupBox2.Controls.Add(Me.pct_szamlak)
        Me.GroupBox2.Controls.Add(Me.pct_szallitok)
        Me.GroupBox2.Controls.Add(Me.pct_dijbekerok)
        Me.GroupBox2.Controls.Add(Me.pct_ugyfelek)
        Me.GroupBox2.Controls.Add(Me.pct_tetelek)
        Me.GroupBox2.Controls.Add(Me.chk_szamlak)
        Me.GroupBox2.Controls.Add(Me.chk_szallitok)
        Me.GroupBox2.Controls.Add(Me.chk_dijbekerok)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.chk_t_ugyfelek)
        Me.GroupBox2.Controls.Add(Me.chk_t_tetelek)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 136)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(677, 399)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Opciók"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(48, 368)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(249, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Az összes adat beolvasásához a pipát ki kell venni."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(48, 328)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(198, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Beolvasás csak ettől a dátumtól kezdve:"
        '
        'dtp_Tol
        '
        Me.dtp_Tol.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_Tol.Location = New System.Drawing.Point(48, 344)
        Me.dtp_Tol.Name = "dtp_Tol"
        Me.dtp_Tol.ShowCheckBox = True
        Me.dtp_Tol.Size = New System.Drawing.Size(232, 20)
        Me.dtp_Tol.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(45, 269)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Pénznem:"
        '
        'cmb_Penznem
        '
        Me.cmb_Penznem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Penznem.FormattingEnabled = True
        Me.cmb_Penznem.Location = New System.Drawing.Point(48, 285)
        Me.cmb_Penznem.Name = "cmb_Penznem"
        Me.cmb_Penznem.Size = New System.Drawing.Size(232, 21)
        Me.cmb_Penznem.TabIndex = 15
        '
        'cmb_Raktar
        '
        Me.cmb_Raktar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Raktar.Enabled = False
        Me.cmb_Raktar.FormattingEnabled = True
        Me.cmb_Raktar.Location = New System.Drawing.Point(72, 96)
        Me.cmb_Raktar.Name = "cmb_Raktar"
        Me.cmb_Raktar.Size = New System.Drawing.Size(208, 21)
        Me.cmb_Raktar.TabIndex = 14
        '
        'chk_MennyisegeketIs
        '
        Me.chk_MennyisegeketIs.AutoSize = True
        Me.chk_MennyisegeketIs.Location = New System.Drawing.Point(72, 72)
        Me.chk_MennyisegeketIs.Name = "chk_MennyisegeketIs"
        Me.chk_MennyisegeketIs.Size = New System.Drawing.Size(205, 17)
        Me.chk_MennyisegeketIs.TabIndex = 13
        Me.chk_MennyisegeketIs.Text = "Mennyiségi adatokat ebbe a raktárba:"
        Me.chk_MennyisegeketIs.UseVisualStyleBackColor = True
        '
        'pct_szamlak
        '
        Me.pct_szamlak.Image = CType(resources.GetObject("pct_szamlak.Image"), System.Drawing.Image)
        Me.pct_szamlak.Location = New System.Drawing.Point(192, 232)
        Me.pct_szamlak.Name = "pct_szamlak"
        Me.pct_szamlak.Size = New System.Drawing.Size(16, 16)
        Me.pct_szamlak.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_szamlak.TabIndex = 12
        Me.pct_szamlak.TabStop = False
        Me.pct_szamlak.Visible = False
        '
        'pct_szallitok
        '
        Me.pct_szallitok.Image = CType(resources.GetObject("pct_szallitok.Image"), System.Drawing.Image)
        Me.pct_szallitok.Location = New System.Drawing.Point(192, 208)
        Me.pct_szallitok.Name = "pct_szallitok"
        Me.pct_szallitok.Size = New System.Drawing.Size(16, 16)
        Me.pct_szallitok.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_szallitok.TabIndex = 11
        Me.pct_szallitok.TabStop = False
        Me.pct_szallitok.Visible = False
        '
        'pct_dijbekerok
        '
        Me.pct_dijbekerok.Image = CType(resources.GetObject("pct_dijbekerok.Image"), System.Drawing.Image)
        Me.pct_dijbekerok.Location = New System.Drawing.Point(192, 184)
        Me.pct_dijbekerok.Name = "pct_dijbekerok"
        Me.pct_dijbekerok.Size = New System.Drawing.Size(16, 16)
        Me.pct_dijbekerok.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_dijbekerok.TabIndex = 10
        Me.pct_dijbekerok.TabStop = False
        Me.pct_dijbekerok.Visible = False
        '
        'pct_ugyfelek
        '
        Me.pct_ugyfelek.Image = CType(resources.GetObject("pct_ugyfelek.Image"), System.Drawing.Image)
        Me.pct_ugyfelek.Location = New System.Drawing.Point(192, 128)
        Me.pct_ugyfelek.Name = "pct_ugyfelek"
        Me.pct_ugyfelek.Size = New System.Drawing.Size(16, 16)
        Me.pct_ugyfelek.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_ugyfelek.TabIndex = 9
        Me.pct_ugyfelek.TabStop = False
        Me.pct_ugyfelek.Visible = False
        '
        'pct_tetelek
        '
        Me.pct_tetelek.Image = CType(resources.GetObject("pct_tetelek.Image"), System.Drawing.Image)
        Me.pct_tetelek.Location = New System.Drawing.Point(192, 48)
        Me.pct_tetelek.Name = "pct_tetelek"
        Me.pct_tetelek.Size = New System.Drawing.Size(16, 16)
        Me.pct_tetelek.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_tetelek.TabIndex = 8
        Me.pct_tetelek.TabStop = False
        Me.pct_tetelek.Visible = False
        '
        'chk_szamlak
        '
        Me.chk_szamlak.AutoSize = True
        Me.chk_szamlak.Checked = True
        Me.chk_szamlak.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_szamlak.Location = New System.Drawing.Point(48, 232)
        Me.chk_szamlak.Name = "chk_szamlak"
        Me.chk_szamlak.Size = New System.Drawing.Size(66, 17)
        Me.chk_szamlak.TabIndex = 6
        Me.chk_szamlak.Text = "Számlák"
        Me.chk_szamlak.UseVisualStyleBackColor = True
        '
        'chk_szallitok
        '
        Me.chk_szallitok.AutoSize = True
        Me.chk_szallitok.Location = New System.Drawing.Point(48, 208)
        Me.chk_szallitok.Name = "chk_szallitok"
        Me.chk_szallitok.Size = New System.Drawing.Size(95, 17)
        Me.chk_szallitok.TabIndex = 5
        Me.chk_szallitok.Text = "Szállítólevelek"
        Me.chk_szallitok.UseVisualStyleBackColor = True
        '
        'chk_dijbekerok
        '
        Me.chk_dijbekerok.AutoSize = True
        Me.chk_dijbekerok.Location = New System.Drawing.Point(48, 184)
        Me.chk_dijbekerok.Name = "chk_dijbekerok"
        Me.chk_dijbekerok.Size = New System.Drawing.Size(79, 17)
        Me.chk_dijbekerok.TabIndex = 4
        Me.chk_dijbekerok.Text = "Díjbekérők"
        Me.chk_dijbekerok.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Bizonylatok"
        '
        'chk_t_ugyfelek
        '
        Me.chk_t_ugyfelek.AutoSize = True
        Me.chk_t_ugyfelek.Checked = True
        Me.chk_t_ugyfelek.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_t_ugyfelek.Location = New System.Drawing.Point(48, 128)
        Me.chk_t_ugyfelek.Name = "chk_t_ugyfelek"
        Me.chk_t_ugyfelek.Size = New System.Drawing.Size(68, 17)
        Me.chk_t_ugyfelek.TabIndex = 2
        Me.chk_t_ugyfelek.Text = "Ügyfelek"
        Me.chk_t_ugyfelek.UseVisualStyleBackColor = True
        '
        'chk_t_tetelek
        '
        Me.chk_t_tetelek.AutoSize = True
        Me.chk_t_tetelek.Checked = True
        Me.chk_t_tetelek.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_t_tetelek.Location = New System.Drawing.Point(48, 48)
        Me.chk_t_tetelek.Name = "chk_t_tetelek"
        Me.chk_t_tetelek.Size = New System.Drawing.Size(146, 17)
        Me.chk_t_tetelek.TabIndex = 1
        Me.chk_t_tetelek.Text = "Tételek és szolgáltatások"
        Me.chk_t_tetelek.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Törzsadatok"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.lnk_Info)
        Me.GroupBox1.Controls.Add(Me.lnk_Kivalasztas)
        Me.GroupBox1.Controls.Add(Me.txt_Adatallomanyneve)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(677, 122)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Forrás kijelölés"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(440, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(66, 93)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'lnk_Info
        '
        Me.lnk_Info.AutoSize = True
        Me.lnk_Info.Location = New System.Drawing.Point(88, 72)
        Me.lnk_Info.Name = "lnk_Info"
        Me.lnk_Info.Size = New System.Drawing.Size(25, 13)
        Me.lnk_Info.TabIndex = 3
        Me.lnk_Info.TabStop = True
        Me.lnk_Info.Text = "Info"
        Me.ToolTip1.SetToolTip(Me.lnk_Info, "Információt ad a kiválasztott fájlban található adatokról.")
        '
        'lnk_Kivalasztas
        '
        Me.lnk_Kivalasztas.AutoSize = True
        Me.lnk_Kivalasztas.Location = New System.Drawing.Point(24, 72)
        Me.lnk_Kivalasztas.Name = "lnk_Kivalasztas"
        Me.lnk_Kivalasztas.Size = New System.Drawing.Size(60, 13)
        Me.lnk_Kivalasztas.TabIndex = 2
        Me.lnk_Kivalasztas.TabStop = True
        Me.lnk_Kivalasztas.Text = "Kiválasztás"
        '
        'txt_Adatallomanyneve
        '
        Me.txt_Adatallomanyneve.Location = New System.Drawing.Point(24, 48)
        Me.txt_Adatallomanyneve.Name = "txt_Adatallomanyneve"
        Me.txt_Adatallomanyneve.Size = New System.Drawing.Size(400, 20)
        Me.txt_Adatallomanyneve.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Adatállomány neve:"
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Green
        Me.Label21.Location = New System.Drawing.Point(461, 738)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(128, 16)
        Me.Label21.TabIndex = 33
        Me.Label21.Text = "ESC"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Green
        Me.Label22.Location = New System.Drawing.Point(597, 738)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(128, 16)
        Me.Label22.TabIndex = 32
        Me.Label22.Text = "ENTER"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(461, 690)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 30
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(597, 690)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 31
        Me.cmd_Rendben.Text = "Rendben"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Adatok átvétele.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Usr_ProgressBar1)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(699, 628)
        Me.Panel1.TabIndex = 3
        '
        'Usr_ProgressBar1
        '
        Me.Usr_ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_ProgressBar1.Location = New System.Drawing.Point(8, 551)
        Me.Usr_ProgressBar1.Name = "Usr_ProgressBar1"
        Me.Usr_ProgressBar1.Size = New System.Drawing.Size(676, 62)
        Me.Usr_ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Blocks
        Me.Usr_ProgressBar1.TabIndex = 21
        Me.Usr_ProgressBar1.Value = 0
        '
        'frm_F_Import
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(746, 757)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_F_Import"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_F_Import"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.pct_szamlak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_szallitok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_dijbekerok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_ugyfelek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_tetelek, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents lnk_Kivalasztas As LinkLabel
    Friend WithEvents txt_Adatallomanyneve As TextBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents chk_t_ugyfelek As CheckBox
    Friend WithEvents chk_t_tetelek As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents chk_szamlak As CheckBox
    Friend WithEvents chk_szallitok As CheckBox
    Friend WithEvents chk_dijbekerok As CheckBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents pct_tetelek As PictureBox
    Friend WithEvents pct_szamlak As PictureBox
    Friend WithEvents pct_szallitok As PictureBox
    Friend WithEvents pct_dijbekerok As PictureBox
    Friend WithEvents pct_ugyfelek As PictureBox
    Friend WithEvents lnk_Info As LinkLabel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmb_Raktar As ComboBox
    Friend WithEvents chk_MennyisegeketIs As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cmb_Penznem As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents dtp_Tol As DateTimePicker
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Usr_ProgressBar1 As usr_ProgressBar
End Class
