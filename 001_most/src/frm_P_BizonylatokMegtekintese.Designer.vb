<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1006:DoNotNestGenericTypesInMemberSignatures")>
Partial Class frm_P_BizonylatokMegtekintese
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_P_BizonylatokMegtekintese))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grp_Szures = New System.Windows.Forms.GroupBox()
        Me.cmb_Penznem = New System.Windows.Forms.ComboBox()
        Me.lbl_Penznem = New System.Windows.Forms.Label()
        Me.lbl_PenztarKivalasztasa = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdo_ListaTeteles = New System.Windows.Forms.RadioButton()
        Me.rdo_ListaOsszevont = New System.Windows.Forms.RadioButton()
        Me.cmb_Penztar = New System.Windows.Forms.ComboBox()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txt_OsszesKiadas = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_OsszesBevetelezes = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_ZaroPenzkeszlet = New System.Windows.Forms.TextBox()
        Me.txt_NyitoPenzkeszlet = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_BizonylatNyomtatása = New System.Windows.Forms.Button()
        Me.cmnu_Nyomtatas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmi_BeKiBizonylatNyomtatasa = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmi_IdoszakiPenztarJelentesNyomtatasa = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmd_Torles = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grp_Szures.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnu_Nyomtatas.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TabControl1.Size = New System.Drawing.Size(1353, 641)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.UseWaitCursor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grp_Szures)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.Usr_datagridview1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1345, 615)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.UseWaitCursor = True
        '
        'grp_Szures
        '
        Me.grp_Szures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Szures.Controls.Add(Me.cmb_Penznem)
        Me.grp_Szures.Controls.Add(Me.lbl_Penznem)
        Me.grp_Szures.Controls.Add(Me.lbl_PenztarKivalasztasa)
        Me.grp_Szures.Controls.Add(Me.GroupBox1)
        Me.grp_Szures.Controls.Add(Me.cmb_Penztar)
        Me.grp_Szures.Controls.Add(Me.Usr_DatumTolIg1)
        Me.grp_Szures.Location = New System.Drawing.Point(16, 16)
        Me.grp_Szures.Name = "grp_Szures"
        Me.grp_Szures.Size = New System.Drawing.Size(952, 136)
        Me.grp_Szures.TabIndex = 10
        Me.grp_Szures.TabStop = False
        Me.grp_Szures.Text = "Szűrés"
        Me.grp_Szures.UseWaitCursor = True
        '
        'cmb_Penznem
        '
        Me.cmb_Penznem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Penznem.FormattingEnabled = True
        Me.cmb_Penznem.Location = New System.Drawing.Point(16, 40)
        Me.cmb_Penznem.Name = "cmb_Penznem"
        Me.cmb_Penznem.Size = New System.Drawing.Size(88, 21)
        Me.cmb_Penznem.TabIndex = 10
        Me.cmb_Penznem.UseWaitCursor = True
        '
        'lbl_Penznem
        '
        Me.lbl_Penznem.AutoSize = True
        Me.lbl_Penznem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Penznem.Location = New System.Drawing.Point(16, 24)
        Me.lbl_Penznem.Name = "lbl_Penznem"
        Me.lbl_Penznem.Size = New System.Drawing.Size(62, 13)
        Me.lbl_Penznem.TabIndex = 9
        Me.lbl_Penznem.Text = "Pénznem:"
        Me.lbl_Penznem.UseWaitCursor = True
        '
        'lbl_PenztarKivalasztasa
        '
        Me.lbl_PenztarKivalasztasa.AutoSize = True
        Me.lbl_PenztarKivalasztasa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_PenztarKivalasztasa.Location = New System.Drawing.Point(112, 24)
        Me.lbl_PenztarKivalasztasa.Name = "lbl_PenztarKivalasztasa"
        Me.lbl_PenztarKivalasztasa.Size = New System.Drawing.Size(128, 13)
        Me.lbl_PenztarKivalasztasa.TabIndex = 2
        Me.lbl_PenztarKivalasztasa.Text = "Pénztár kiválasztása:"
        Me.lbl_PenztarKivalasztasa.UseWaitCursor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdo_ListaTeteles)
        Me.GroupBox1.Controls.Add(Me.rdo_ListaOsszevont)
        Me.GroupBox1.Location = New System.Drawing.Point(688, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(248, 96)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Lista tipusa"
        Me.GroupBox1.UseWaitCursor = True
        '
        'rdo_ListaTeteles
        '
        Me.rdo_ListaTeteles.AutoSize = True
        Me.rdo_ListaTeteles.Location = New System.Drawing.Point(26, 52)
        Me.rdo_ListaTeteles.Name = "rdo_ListaTeteles"
        Me.rdo_ListaTeteles.Size = New System.Drawing.Size(81, 17)
        Me.rdo_ListaTeteles.TabIndex = 6
        Me.rdo_ListaTeteles.Text = "Tételes lista"
        Me.rdo_ListaTeteles.UseVisualStyleBackColor = True
        Me.rdo_ListaTeteles.UseWaitCursor = True
        '
        'rdo_ListaOsszevont
        '
        Me.rdo_ListaOsszevont.AutoSize = True
        Me.rdo_ListaOsszevont.Checked = True
        Me.rdo_ListaOsszevont.Location = New System.Drawing.Point(26, 28)
        Me.rdo_ListaOsszevont.Name = "rdo_ListaOsszevont"
        Me.rdo_ListaOsszevont.Size = New System.Drawing.Size(148, 17)
        Me.rdo_ListaOsszevont.TabIndex = 5
        Me.rdo_ListaOsszevont.TabStop = True
        Me.rdo_ListaOsszevont.Text = "Bizonylatra összevont lista"
        Me.rdo_ListaOsszevont.UseVisualStyleBackColor = True
        Me.rdo_ListaOsszevont.UseWaitCursor = True
        '
        'cmb_Penztar
        '
        Me.cmb_Penztar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Penztar.FormattingEnabled = True
        Me.cmb_Penztar.Location = New System.Drawing.Point(112, 40)
        Me.cmb_Penztar.Name = "cmb_Penztar"
        Me.cmb_Penztar.Size = New System.Drawing.Size(304, 21)
        Me.cmb_Penztar.TabIndex = 1
        Me.cmb_Penztar.UseWaitCursor = True
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(432, 40)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(240, 80)
        Me.Usr_DatumTolIg1.TabIndex = 5
        Me.Usr_DatumTolIg1.UseWaitCursor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.PictureBox1)
        Me.GroupBox3.Controls.Add(Me.txt_OsszesKiadas)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txt_OsszesBevetelezes)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txt_ZaroPenzkeszlet)
        Me.GroupBox3.Controls.Add(Me.txt_NyitoPenzkeszlet)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Location = New System.Drawing.Point(984, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(344, 136)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Pénzkészlet adatok"
        Me.GroupBox3.UseWaitCursor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(280, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Információs panel.")
        Me.PictureBox1.UseWaitCursor = True
        '
        'txt_OsszesKiadas
        '
        Me.txt_OsszesKiadas.Location = New System.Drawing.Point(136, 72)
        Me.txt_OsszesKiadas.Name = "txt_OsszesKiadas"
        Me.txt_OsszesKiadas.ReadOnly = True
        Me.txt_OsszesKiadas.Size = New System.Drawing.Size(128, 20)
        Me.txt_OsszesKiadas.TabIndex = 7
        Me.txt_OsszesKiadas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_OsszesKiadas.UseWaitCursor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Összes kiadás:"
        Me.Label9.UseWaitCursor = True
        '
        'txt_OsszesBevetelezes
        '
        Me.txt_OsszesBevetelezes.Location = New System.Drawing.Point(136, 48)
        Me.txt_OsszesBevetelezes.Name = "txt_OsszesBevetelezes"
        Me.txt_OsszesBevetelezes.ReadOnly = True
        Me.txt_OsszesBevetelezes.Size = New System.Drawing.Size(128, 20)
        Me.txt_OsszesBevetelezes.TabIndex = 5
        Me.txt_OsszesBevetelezes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_OsszesBevetelezes.UseWaitCursor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Összes bevételezés:"
        Me.Label8.UseWaitCursor = True
        '
        'txt_ZaroPenzkeszlet
        '
        Me.txt_ZaroPenzkeszlet.Location = New System.Drawing.Point(136, 96)
        Me.txt_ZaroPenzkeszlet.Name = "txt_ZaroPenzkeszlet"
        Me.txt_ZaroPenzkeszlet.ReadOnly = True
        Me.txt_ZaroPenzkeszlet.Size = New System.Drawing.Size(128, 20)
        Me.txt_ZaroPenzkeszlet.TabIndex = 3
        Me.txt_ZaroPenzkeszlet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_ZaroPenzkeszlet.UseWaitCursor = True
        '
        'txt_NyitoPenzkeszlet
        '
        Me.txt_NyitoPenzkeszlet.Location = New System.Drawing.Point(136, 24)
        Me.txt_NyitoPenzkeszlet.Name = "txt_NyitoPenzkeszlet"
        Me.txt_NyitoPenzkeszlet.ReadOnly = True
        Me.txt_NyitoPenzkeszlet.Size = New System.Drawing.Size(128, 20)
        Me.txt_NyitoPenzkeszlet.TabIndex = 2
        Me.txt_NyitoPenzkeszlet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_NyitoPenzkeszlet.UseWaitCursor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Záró pénzkészlet:"
        Me.Label7.UseWaitCursor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Nyitó pénzkészlet:"
        Me.Label6.UseWaitCursor = True
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(16, 176)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1313, 418)
        Me.Usr_datagridview1.TabIndex = 0
        Me.Usr_datagridview1.TorlesMegengedett = False
        Me.Usr_datagridview1.UseWaitCursor = True
        '
        'ToolTip1
        '
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(16, 673)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 25
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Ablak bezárása.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'cmd_BizonylatNyomtatása
        '
        Me.cmd_BizonylatNyomtatása.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_BizonylatNyomtatása.ContextMenuStrip = Me.cmnu_Nyomtatas
        Me.cmd_BizonylatNyomtatása.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_BizonylatNyomtatása.Image = CType(resources.GetObject("cmd_BizonylatNyomtatása.Image"), System.Drawing.Image)
        Me.cmd_BizonylatNyomtatása.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_BizonylatNyomtatása.Location = New System.Drawing.Point(1273, 673)
        Me.cmd_BizonylatNyomtatása.Name = "cmd_BizonylatNyomtatása"
        Me.cmd_BizonylatNyomtatása.Size = New System.Drawing.Size(96, 64)
        Me.cmd_BizonylatNyomtatása.TabIndex = 27
        Me.cmd_BizonylatNyomtatása.Tag = "Label5"
        Me.cmd_BizonylatNyomtatása.Text = "Nyomtatás"
        Me.cmd_BizonylatNyomtatása.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_BizonylatNyomtatása, "Bizonylatok megtekintése és nyomtatása.")
        Me.cmd_BizonylatNyomtatása.UseVisualStyleBackColor = True
        Me.cmd_BizonylatNyomtatása.UseWaitCursor = True
        '
        'cmnu_Nyomtatas
        '
        Me.cmnu_Nyomtatas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmi_BeKiBizonylatNyomtatasa, Me.cmi_IdoszakiPenztarJelentesNyomtatasa})
        Me.cmnu_Nyomtatas.Name = "ContextMenuStrip1"
        Me.cmnu_Nyomtatas.ShowImageMargin = False
        Me.cmnu_Nyomtatas.Size = New System.Drawing.Size(174, 48)
        '
        'cmi_BeKiBizonylatNyomtatasa
        '
        Me.cmi_BeKiBizonylatNyomtatasa.Name = "cmi_BeKiBizonylatNyomtatasa"
        Me.cmi_BeKiBizonylatNyomtatasa.Size = New System.Drawing.Size(173, 22)
        Me.cmi_BeKiBizonylatNyomtatasa.Text = "Bizonylat nyomtatása"
        '
        'cmi_IdoszakiPenztarJelentesNyomtatasa
        '
        Me.cmi_IdoszakiPenztarJelentesNyomtatasa.Name = "cmi_IdoszakiPenztarJelentesNyomtatasa"
        Me.cmi_IdoszakiPenztarJelentesNyomtatasa.Size = New System.Drawing.Size(173, 22)
        Me.cmi_IdoszakiPenztarJelentesNyomtatasa.Text = "Időszaki pénztárjelentés"
        '
        'cmd_Torles
        '
        Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torles.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Torles.Image = CType(resources.GetObject("cmd_Torles.Image"), System.Drawing.Image)
        Me.cmd_Torles.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Torles.Location = New System.Drawing.Point(120, 674)
        Me.cmd_Torles.Name = "cmd_Torles"
        Me.cmd_Torles.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Torles.TabIndex = 29
        Me.cmd_Torles.Tag = "Label4"
        Me.cmd_Torles.Text = "Törlés"
        Me.cmd_Torles.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Torles, "Utolsó bizonylat törlése.")
        Me.cmd_Torles.UseVisualStyleBackColor = True
        Me.cmd_Torles.UseWaitCursor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(16, 737)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "CTRL+F4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.UseWaitCursor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(1271, 738)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "CTRL+P"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label5.UseWaitCursor = True
        '
        'tmr_Load
        '
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_P_BizonylatokMegtekintese
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1385, 769)
        Me.Controls.Add(Me.cmd_Torles)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_BizonylatNyomtatása)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.Name = "frm_P_BizonylatokMegtekintese"
        Me.Text = "frm_P_BizonylatokMegtekintese"
        Me.UseWaitCursor = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grp_Szures.ResumeLayout(False)
        Me.grp_Szures.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnu_Nyomtatas.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents lbl_PenztarKivalasztasa As Label
    Friend WithEvents cmb_Penztar As ComboBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rdo_ListaTeteles As RadioButton
    Friend WithEvents rdo_ListaOsszevont As RadioButton
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_BizonylatNyomtatása As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents txt_OsszesKiadas As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txt_OsszesBevetelezes As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txt_ZaroPenzkeszlet As TextBox
    Friend WithEvents txt_NyitoPenzkeszlet As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents lbl_Penznem As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmnu_Nyomtatas As ContextMenuStrip
    Friend WithEvents cmi_IdoszakiPenztarJelentesNyomtatasa As ToolStripMenuItem
    Friend WithEvents cmi_BeKiBizonylatNyomtatasa As ToolStripMenuItem
    Friend WithEvents Label5 As Label
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents cmd_Torles As Button
    Friend WithEvents Usr_DatumTolIg1 As usr_DatumTolIg
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents grp_Szures As GroupBox
    Friend WithEvents cmb_Penznem As ComboBox
End Class
