<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_B_BejoSzamlaKezelese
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_B_BejoSzamlaKezelese))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_Torolt = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmb_Penznem = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_Koltseghely = New System.Windows.Forms.ComboBox()
        Me.usrcmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.chk_AfaKulcsonkentiMegjelenites = New System.Windows.Forms.CheckBox()
        Me.lnk_LejartKifizetetlenek = New System.Windows.Forms.LinkLabel()
        Me.cmb_KifizetesAllapota = New System.Windows.Forms.ComboBox()
        Me.lbl_KifizetesAllapota = New System.Windows.Forms.Label()
        Me.lbl_DatumMezoAlapjan = New System.Windows.Forms.Label()
        Me.cmb_DatumMezoAlapjan = New System.Windows.Forms.ComboBox()
        Me.Usr_DatumTolIg = New most.usr_DatumTolIg()
        Me.lbl_Teljesites = New System.Windows.Forms.Label()
        Me.cmd_Teljesites = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmd_UgyfelAdatlap = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Torles = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Felvitel = New System.Windows.Forms.Button()
        Me.cmd_Nyomtatas = New System.Windows.Forms.Button()
        Me.cmd_CsatoltFileok = New System.Windows.Forms.Button()
        Me.cmd_NavOszMegtekint = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_levonhatoAfaHufbanOsszes = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_BruttoErtekOsszes = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmb_PenznemOsszes = New System.Windows.Forms.ComboBox()
        Me.txt_HatralekOsszes = New System.Windows.Forms.TextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmnu_CsatoltFileok = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CsatoltFájlokMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÚjFájlCsatolásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu_Nyomtatas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BejövőSzámlákListájaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BejövőSzámlaÖsszesítésKöltséghelyreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnu_CsatoltFileok.SuspendLayout()
        Me.cmnu_Nyomtatas.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chk_Torolt)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cmb_Penznem)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmb_Koltseghely)
        Me.GroupBox1.Controls.Add(Me.usrcmb_Ugyfel)
        Me.GroupBox1.Controls.Add(Me.chk_AfaKulcsonkentiMegjelenites)
        Me.GroupBox1.Controls.Add(Me.lnk_LejartKifizetetlenek)
        Me.GroupBox1.Controls.Add(Me.cmb_KifizetesAllapota)
        Me.GroupBox1.Controls.Add(Me.lbl_KifizetesAllapota)
        Me.GroupBox1.Controls.Add(Me.lbl_DatumMezoAlapjan)
        Me.GroupBox1.Controls.Add(Me.cmb_DatumMezoAlapjan)
        Me.GroupBox1.Controls.Add(Me.Usr_DatumTolIg)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1407, 144)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'chk_Torolt
        '
        Me.chk_Torolt.AutoSize = True
        Me.chk_Torolt.ForeColor = System.Drawing.Color.Red
        Me.chk_Torolt.Location = New System.Drawing.Point(1034, 40)
        Me.chk_Torolt.Name = "chk_Torolt"
        Me.chk_Torolt.Size = New System.Drawing.Size(53, 17)
        Me.chk_Torolt.TabIndex = 37
        Me.chk_Torolt.Text = "Törölt"
        Me.chk_Torolt.ThreeState = True
        Me.ToolTip1.SetToolTip(Me.chk_Torolt, "Törölt, kténylegesen könyvelésbe nem kerülő beérkező számlák.")
        Me.chk_Torolt.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(808, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 13)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "Pénznem:"
        Me.Label8.UseWaitCursor = True
        '
        'cmb_Penznem
        '
        Me.cmb_Penznem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Penznem.FormattingEnabled = True
        Me.cmb_Penznem.Location = New System.Drawing.Point(808, 104)
        Me.cmb_Penznem.Name = "cmb_Penznem"
        Me.cmb_Penznem.Size = New System.Drawing.Size(200, 21)
        Me.cmb_Penznem.TabIndex = 35
        Me.cmb_Penznem.UseWaitCursor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(808, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Költséghely:"
        Me.Label1.UseWaitCursor = True
        '
        'cmb_Koltseghely
        '
        Me.cmb_Koltseghely.FormattingEnabled = True
        Me.cmb_Koltseghely.Location = New System.Drawing.Point(808, 40)
        Me.cmb_Koltseghely.Name = "cmb_Koltseghely"
        Me.cmb_Koltseghely.Size = New System.Drawing.Size(200, 21)
        Me.cmb_Koltseghely.TabIndex = 32
        Me.cmb_Koltseghely.UseWaitCursor = True
        '
        'usrcmb_Ugyfel
        '
        Me.usrcmb_Ugyfel.Caption = "Kiválaszt:"
        Me.usrcmb_Ugyfel.FelvitelMegengedett = True
        Me.usrcmb_Ugyfel.Kotelezo = False
        Me.usrcmb_Ugyfel.Location = New System.Drawing.Point(8, 24)
        Me.usrcmb_Ugyfel.ModositasMegengedett = False
        Me.usrcmb_Ugyfel.Name = "usrcmb_Ugyfel"
        Me.usrcmb_Ugyfel.SelectedValue = 0
        Me.usrcmb_Ugyfel.Size = New System.Drawing.Size(344, 40)
        Me.usrcmb_Ugyfel.TabIndex = 31
        '
        'chk_AfaKulcsonkentiMegjelenites
        '
        Me.chk_AfaKulcsonkentiMegjelenites.AutoSize = True
        Me.chk_AfaKulcsonkentiMegjelenites.Location = New System.Drawing.Point(600, 88)
        Me.chk_AfaKulcsonkentiMegjelenites.Name = "chk_AfaKulcsonkentiMegjelenites"
        Me.chk_AfaKulcsonkentiMegjelenites.Size = New System.Drawing.Size(172, 17)
        Me.chk_AfaKulcsonkentiMegjelenites.TabIndex = 30
        Me.chk_AfaKulcsonkentiMegjelenites.Text = "ÁFA kulcsonkénti megjelenítés"
        Me.chk_AfaKulcsonkentiMegjelenites.UseVisualStyleBackColor = True
        '
        'lnk_LejartKifizetetlenek
        '
        Me.lnk_LejartKifizetetlenek.AutoSize = True
        Me.lnk_LejartKifizetetlenek.Location = New System.Drawing.Point(600, 64)
        Me.lnk_LejartKifizetetlenek.Name = "lnk_LejartKifizetetlenek"
        Me.lnk_LejartKifizetetlenek.Size = New System.Drawing.Size(98, 13)
        Me.lnk_LejartKifizetetlenek.TabIndex = 29
        Me.lnk_LejartKifizetetlenek.TabStop = True
        Me.lnk_LejartKifizetetlenek.Text = "Lejárt kifizetetlenek"
        Me.lnk_LejartKifizetetlenek.UseWaitCursor = True
        '
        'cmb_KifizetesAllapota
        '
        Me.cmb_KifizetesAllapota.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_KifizetesAllapota.FormattingEnabled = True
        Me.cmb_KifizetesAllapota.Items.AddRange(New Object() {" Összes", "Kifizetetlen", "Kifizetett"})
        Me.cmb_KifizetesAllapota.Location = New System.Drawing.Point(600, 40)
        Me.cmb_KifizetesAllapota.Name = "cmb_KifizetesAllapota"
        Me.cmb_KifizetesAllapota.Size = New System.Drawing.Size(200, 21)
        Me.cmb_KifizetesAllapota.Sorted = True
        Me.cmb_KifizetesAllapota.TabIndex = 28
        Me.cmb_KifizetesAllapota.UseWaitCursor = True
        '
        'lbl_KifizetesAllapota
        '
        Me.lbl_KifizetesAllapota.AutoSize = True
        Me.lbl_KifizetesAllapota.Location = New System.Drawing.Point(600, 24)
        Me.lbl_KifizetesAllapota.Name = "lbl_KifizetesAllapota"
        Me.lbl_KifizetesAllapota.Size = New System.Drawing.Size(89, 13)
        Me.lbl_KifizetesAllapota.TabIndex = 27
        Me.lbl_KifizetesAllapota.Text = "Kifizetés állapota:"
        Me.lbl_KifizetesAllapota.UseWaitCursor = True
        '
        'lbl_DatumMezoAlapjan
        '
        Me.lbl_DatumMezoAlapjan.AutoSize = True
        Me.lbl_DatumMezoAlapjan.Location = New System.Drawing.Point(360, 96)
        Me.lbl_DatumMezoAlapjan.Name = "lbl_DatumMezoAlapjan"
        Me.lbl_DatumMezoAlapjan.Size = New System.Drawing.Size(106, 13)
        Me.lbl_DatumMezoAlapjan.TabIndex = 25
        Me.lbl_DatumMezoAlapjan.Text = "Dátum mező alapján:"
        Me.lbl_DatumMezoAlapjan.UseWaitCursor = True
        '
        'cmb_DatumMezoAlapjan
        '
        Me.cmb_DatumMezoAlapjan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_DatumMezoAlapjan.FormattingEnabled = True
        Me.cmb_DatumMezoAlapjan.Items.AddRange(New Object() {"Rögzítés dátuma", "Kelt", "Teljesítés dátuma", "Fizetési határidő", "Kifizetetés dátuma"})
        Me.cmb_DatumMezoAlapjan.Location = New System.Drawing.Point(360, 112)
        Me.cmb_DatumMezoAlapjan.Name = "cmb_DatumMezoAlapjan"
        Me.cmb_DatumMezoAlapjan.Size = New System.Drawing.Size(224, 21)
        Me.cmb_DatumMezoAlapjan.TabIndex = 24
        Me.cmb_DatumMezoAlapjan.UseWaitCursor = True
        '
        'Usr_DatumTolIg
        '
        Me.Usr_DatumTolIg.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg.Location = New System.Drawing.Point(360, 16)
        Me.Usr_DatumTolIg.Name = "Usr_DatumTolIg"
        Me.Usr_DatumTolIg.Size = New System.Drawing.Size(224, 72)
        Me.Usr_DatumTolIg.TabIndex = 34
        '
        'lbl_Teljesites
        '
        Me.lbl_Teljesites.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Teljesites.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Teljesites.ForeColor = System.Drawing.Color.Green
        Me.lbl_Teljesites.Location = New System.Drawing.Point(1316, 590)
        Me.lbl_Teljesites.Name = "lbl_Teljesites"
        Me.lbl_Teljesites.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Teljesites.TabIndex = 57
        Me.lbl_Teljesites.Text = "CTRL+T"
        Me.lbl_Teljesites.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Teljesites.UseWaitCursor = True
        '
        'cmd_Teljesites
        '
        Me.cmd_Teljesites.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Teljesites.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Teljesites.Image = CType(resources.GetObject("cmd_Teljesites.Image"), System.Drawing.Image)
        Me.cmd_Teljesites.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Teljesites.Location = New System.Drawing.Point(1316, 526)
        Me.cmd_Teljesites.Name = "cmd_Teljesites"
        Me.cmd_Teljesites.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Teljesites.TabIndex = 56
        Me.cmd_Teljesites.Tag = "lbl_Teljesites"
        Me.cmd_Teljesites.Text = "Teljesítés"
        Me.cmd_Teljesites.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Teljesites, "Egy vagy több számla kifizetettre állítása.")
        Me.cmd_Teljesites.UseVisualStyleBackColor = True
        Me.cmd_Teljesites.UseWaitCursor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(1212, 590)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "CTRL+Ü"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label5.UseWaitCursor = True
        '
        'cmd_UgyfelAdatlap
        '
        Me.cmd_UgyfelAdatlap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_UgyfelAdatlap.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_UgyfelAdatlap.Image = CType(resources.GetObject("cmd_UgyfelAdatlap.Image"), System.Drawing.Image)
        Me.cmd_UgyfelAdatlap.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_UgyfelAdatlap.Location = New System.Drawing.Point(1212, 526)
        Me.cmd_UgyfelAdatlap.Name = "cmd_UgyfelAdatlap"
        Me.cmd_UgyfelAdatlap.Size = New System.Drawing.Size(96, 64)
        Me.cmd_UgyfelAdatlap.TabIndex = 54
        Me.cmd_UgyfelAdatlap.Tag = "Label5"
        Me.cmd_UgyfelAdatlap.Text = "Ügyfél adatlap"
        Me.cmd_UgyfelAdatlap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_UgyfelAdatlap.UseVisualStyleBackColor = True
        Me.cmd_UgyfelAdatlap.UseWaitCursor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(16, 590)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 53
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
        Me.cmd_Megsem.Location = New System.Drawing.Point(16, 526)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 52
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'cmd_Torles
        '
        Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torles.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Torles.Image = CType(resources.GetObject("cmd_Torles.Image"), System.Drawing.Image)
        Me.cmd_Torles.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Torles.Location = New System.Drawing.Point(224, 526)
        Me.cmd_Torles.Name = "cmd_Torles"
        Me.cmd_Torles.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Torles.TabIndex = 58
        Me.cmd_Torles.Tag = "Label4"
        Me.cmd_Torles.Text = "Törlés"
        Me.cmd_Torles.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Torles, "Bejövő számla töröltre jelölése vagy tényleges törlése.")
        Me.cmd_Torles.UseVisualStyleBackColor = True
        Me.cmd_Torles.UseWaitCursor = True
        '
        'cmd_Felvitel
        '
        Me.cmd_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Felvitel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Felvitel.Image = CType(resources.GetObject("cmd_Felvitel.Image"), System.Drawing.Image)
        Me.cmd_Felvitel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Felvitel.Location = New System.Drawing.Point(120, 526)
        Me.cmd_Felvitel.Name = "cmd_Felvitel"
        Me.cmd_Felvitel.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Felvitel.TabIndex = 61
        Me.cmd_Felvitel.Tag = "Label4"
        Me.cmd_Felvitel.Text = "Felvitel"
        Me.cmd_Felvitel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Felvitel, "Új bejövő számla adatainak felvitele.")
        Me.cmd_Felvitel.UseVisualStyleBackColor = True
        Me.cmd_Felvitel.UseWaitCursor = True
        '
        'cmd_Nyomtatas
        '
        Me.cmd_Nyomtatas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Nyomtatas.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Nyomtatas.Image = CType(resources.GetObject("cmd_Nyomtatas.Image"), System.Drawing.Image)
        Me.cmd_Nyomtatas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Nyomtatas.Location = New System.Drawing.Point(1108, 526)
        Me.cmd_Nyomtatas.Name = "cmd_Nyomtatas"
        Me.cmd_Nyomtatas.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Nyomtatas.TabIndex = 63
        Me.cmd_Nyomtatas.Tag = "Label7"
        Me.cmd_Nyomtatas.Text = "Nyomtatás"
        Me.cmd_Nyomtatas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Nyomtatas, "Lista nyomtatása.")
        Me.cmd_Nyomtatas.UseVisualStyleBackColor = True
        Me.cmd_Nyomtatas.UseWaitCursor = True
        '
        'cmd_CsatoltFileok
        '
        Me.cmd_CsatoltFileok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_CsatoltFileok.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_CsatoltFileok.Image = CType(resources.GetObject("cmd_CsatoltFileok.Image"), System.Drawing.Image)
        Me.cmd_CsatoltFileok.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_CsatoltFileok.Location = New System.Drawing.Point(1004, 526)
        Me.cmd_CsatoltFileok.Name = "cmd_CsatoltFileok"
        Me.cmd_CsatoltFileok.Size = New System.Drawing.Size(96, 64)
        Me.cmd_CsatoltFileok.TabIndex = 62
        Me.cmd_CsatoltFileok.Tag = "Label7"
        Me.cmd_CsatoltFileok.Text = "Csatolt fájlok"
        Me.cmd_CsatoltFileok.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_CsatoltFileok, "Csatolt fájlok megtekintése.")
        Me.cmd_CsatoltFileok.UseVisualStyleBackColor = True
        Me.cmd_CsatoltFileok.UseWaitCursor = True
        '
        'cmd_NavOszMegtekint
        '
        Me.cmd_NavOszMegtekint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_NavOszMegtekint.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_NavOszMegtekint.Image = CType(resources.GetObject("cmd_NavOszMegtekint.Image"), System.Drawing.Image)
        Me.cmd_NavOszMegtekint.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_NavOszMegtekint.Location = New System.Drawing.Point(902, 526)
        Me.cmd_NavOszMegtekint.Name = "cmd_NavOszMegtekint"
        Me.cmd_NavOszMegtekint.Size = New System.Drawing.Size(96, 64)
        Me.cmd_NavOszMegtekint.TabIndex = 64
        Me.cmd_NavOszMegtekint.Tag = "Label7"
        Me.cmd_NavOszMegtekint.Text = "NAV OSZ"
        Me.cmd_NavOszMegtekint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_NavOszMegtekint, "Számla adatainak megtekintése a NAV Online Számla rendszerében.")
        Me.cmd_NavOszMegtekint.UseVisualStyleBackColor = True
        Me.cmd_NavOszMegtekint.UseWaitCursor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Location = New System.Drawing.Point(328, 526)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(567, 80)
        Me.GroupBox2.TabIndex = 59
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Összesen számla értékek"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txt_levonhatoAfaHufbanOsszes)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txt_BruttoErtekOsszes)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cmb_PenznemOsszes)
        Me.Panel1.Controls.Add(Me.txt_HatralekOsszes)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(561, 61)
        Me.Panel1.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Pénznem:"
        '
        'txt_levonhatoAfaHufbanOsszes
        '
        Me.txt_levonhatoAfaHufbanOsszes.Location = New System.Drawing.Point(336, 24)
        Me.txt_levonhatoAfaHufbanOsszes.Name = "txt_levonhatoAfaHufbanOsszes"
        Me.txt_levonhatoAfaHufbanOsszes.ReadOnly = True
        Me.txt_levonhatoAfaHufbanOsszes.Size = New System.Drawing.Size(120, 20)
        Me.txt_levonhatoAfaHufbanOsszes.TabIndex = 2
        Me.txt_levonhatoAfaHufbanOsszes.TabStop = False
        Me.txt_levonhatoAfaHufbanOsszes.Text = "0.00"
        Me.txt_levonhatoAfaHufbanOsszes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(80, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Bruttó érték:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(208, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Hátralék:"
        '
        'txt_BruttoErtekOsszes
        '
        Me.txt_BruttoErtekOsszes.Location = New System.Drawing.Point(80, 24)
        Me.txt_BruttoErtekOsszes.Name = "txt_BruttoErtekOsszes"
        Me.txt_BruttoErtekOsszes.ReadOnly = True
        Me.txt_BruttoErtekOsszes.Size = New System.Drawing.Size(120, 20)
        Me.txt_BruttoErtekOsszes.TabIndex = 1
        Me.txt_BruttoErtekOsszes.TabStop = False
        Me.txt_BruttoErtekOsszes.Text = "0.00"
        Me.txt_BruttoErtekOsszes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(336, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Levonható ÁFA HUF:"
        '
        'cmb_PenznemOsszes
        '
        Me.cmb_PenznemOsszes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PenznemOsszes.FormattingEnabled = True
        Me.cmb_PenznemOsszes.Location = New System.Drawing.Point(16, 24)
        Me.cmb_PenznemOsszes.Name = "cmb_PenznemOsszes"
        Me.cmb_PenznemOsszes.Size = New System.Drawing.Size(56, 21)
        Me.cmb_PenznemOsszes.TabIndex = 2
        '
        'txt_HatralekOsszes
        '
        Me.txt_HatralekOsszes.Location = New System.Drawing.Point(208, 24)
        Me.txt_HatralekOsszes.Name = "txt_HatralekOsszes"
        Me.txt_HatralekOsszes.ReadOnly = True
        Me.txt_HatralekOsszes.Size = New System.Drawing.Size(120, 20)
        Me.txt_HatralekOsszes.TabIndex = 4
        Me.txt_HatralekOsszes.TabStop = False
        Me.txt_HatralekOsszes.Text = "0.00"
        Me.txt_HatralekOsszes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cmnu_CsatoltFileok
        '
        Me.cmnu_CsatoltFileok.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CsatoltFájlokMegtekintéseToolStripMenuItem, Me.ÚjFájlCsatolásaToolStripMenuItem})
        Me.cmnu_CsatoltFileok.Name = "cmnu_CsatoltFileok"
        Me.cmnu_CsatoltFileok.Size = New System.Drawing.Size(218, 48)
        '
        'CsatoltFájlokMegtekintéseToolStripMenuItem
        '
        Me.CsatoltFájlokMegtekintéseToolStripMenuItem.Name = "CsatoltFájlokMegtekintéseToolStripMenuItem"
        Me.CsatoltFájlokMegtekintéseToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.CsatoltFájlokMegtekintéseToolStripMenuItem.Text = "Csatolt fájlok megtekintése"
        '
        'ÚjFájlCsatolásaToolStripMenuItem
        '
        Me.ÚjFájlCsatolásaToolStripMenuItem.Name = "ÚjFájlCsatolásaToolStripMenuItem"
        Me.ÚjFájlCsatolásaToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.ÚjFájlCsatolásaToolStripMenuItem.Text = "Új fájl csatolása"
        '
        'cmnu_Nyomtatas
        '
        Me.cmnu_Nyomtatas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BejövőSzámlákListájaToolStripMenuItem, Me.BejövőSzámlaÖsszesítésKöltséghelyreToolStripMenuItem})
        Me.cmnu_Nyomtatas.Name = "cmnu_Nyomtatas"
        Me.cmnu_Nyomtatas.Size = New System.Drawing.Size(289, 48)
        '
        'BejövőSzámlákListájaToolStripMenuItem
        '
        Me.BejövőSzámlákListájaToolStripMenuItem.Name = "BejövőSzámlákListájaToolStripMenuItem"
        Me.BejövőSzámlákListájaToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.BejövőSzámlákListájaToolStripMenuItem.Text = "Bejövő számlák listája"
        '
        'BejövőSzámlaÖsszesítésKöltséghelyreToolStripMenuItem
        '
        Me.BejövőSzámlaÖsszesítésKöltséghelyreToolStripMenuItem.Name = "BejövőSzámlaÖsszesítésKöltséghelyreToolStripMenuItem"
        Me.BejövőSzámlaÖsszesítésKöltséghelyreToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.BejövőSzámlaÖsszesítésKöltséghelyreToolStripMenuItem.Text = "Bejövő számlák összesítése költséghelyre"
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(8, 160)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1404, 358)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'frm_B_BejoSzamlaKezelese
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1427, 611)
        Me.Controls.Add(Me.cmd_NavOszMegtekint)
        Me.Controls.Add(Me.cmd_CsatoltFileok)
        Me.Controls.Add(Me.cmd_Nyomtatas)
        Me.Controls.Add(Me.cmd_Felvitel)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmd_Torles)
        Me.Controls.Add(Me.lbl_Teljesites)
        Me.Controls.Add(Me.cmd_Teljesites)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmd_UgyfelAdatlap)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_B_BejoSzamlaKezelese"
        Me.Text = "frm_B_BejoSzamlaKezelese"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnu_CsatoltFileok.ResumeLayout(False)
        Me.cmnu_Nyomtatas.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lnk_LejartKifizetetlenek As System.Windows.Forms.LinkLabel
    Friend WithEvents cmb_KifizetesAllapota As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_KifizetesAllapota As System.Windows.Forms.Label
    Friend WithEvents lbl_DatumMezoAlapjan As System.Windows.Forms.Label
    Friend WithEvents cmb_DatumMezoAlapjan As System.Windows.Forms.ComboBox
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents lbl_Teljesites As System.Windows.Forms.Label
    Friend WithEvents cmd_Teljesites As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmd_UgyfelAdatlap As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Torles As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chk_AfaKulcsonkentiMegjelenites As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_HatralekOsszes As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_PenznemOsszes As System.Windows.Forms.ComboBox
    Friend WithEvents txt_BruttoErtekOsszes As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_levonhatoAfaHufbanOsszes As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmd_Felvitel As System.Windows.Forms.Button
    Friend WithEvents cmd_Nyomtatas As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_CsatoltFileok As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmnu_CsatoltFileok As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CsatoltFájlokMegtekintéseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÚjFájlCsatolásaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents usrcmb_Ugyfel As usr_ComboKeresovel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_Koltseghely As System.Windows.Forms.ComboBox
    Friend WithEvents Usr_DatumTolIg As usr_DatumTolIg
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmb_Penznem As System.Windows.Forms.ComboBox
    Friend WithEvents cmnu_Nyomtatas As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BejövőSzámlákListájaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BejövőSzámlaÖsszesítésKöltséghelyreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_NavOszMegtekint As Button
    Friend WithEvents chk_Torolt As CheckBox
End Class
