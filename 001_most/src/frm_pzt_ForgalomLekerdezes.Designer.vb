<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_pzt_ForgalomLekerdezes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_pzt_ForgalomLekerdezes))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.cmb_FizetesiMod = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_Raktar = New System.Windows.Forms.ComboBox()
        Me.lbl_Raktar = New System.Windows.Forms.Label()
        Me.cmb_Penztargep = New System.Windows.Forms.ComboBox()
        Me.lbl_Penztargep = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.grp_Gyorsinfo = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txt_HaszonBrutto = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_HaszonNetto = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_EladBrutto = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_EladNetto = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_BeszBrutto = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_BeszNetto = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmd_Nyomtat = New System.Windows.Forms.Button()
        Me.cmnu_Nyomtatas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PénztárgépesForgalomTételesenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PénztárgépesTételreÖsszevontForgalomNyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.VárárlásiRészletezőNyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmd_XML_export = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tp_Teteles = New System.Windows.Forms.TabPage()
        Me.UsrGrd_Teteles = New most.usr_datagridview()
        Me.tp_TetelreOsszevont = New System.Windows.Forms.TabPage()
        Me.UsrGrd_TetelreOsszevont = New most.usr_datagridview()
        Me.tp_TetelCsoportraOsszevont = New System.Windows.Forms.TabPage()
        Me.UsrGrd_TetelCsoportraOsszevont = New most.usr_datagridview()
        Me.Usr_LogikaiMezokSzureseGridben1 = New most.usr_LogikaiMezokSzureseGridben()
        Me.GroupBox1.SuspendLayout()
        Me.grp_Gyorsinfo.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnu_Nyomtatas.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tp_Teteles.SuspendLayout()
        Me.tp_TetelreOsszevont.SuspendLayout()
        Me.tp_TetelCsoportraOsszevont.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Usr_LogikaiMezokSzureseGridben1)
        Me.GroupBox1.Controls.Add(Me.Usr_DatumTolIg1)
        Me.GroupBox1.Controls.Add(Me.cmb_FizetesiMod)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmb_Raktar)
        Me.GroupBox1.Controls.Add(Me.lbl_Raktar)
        Me.GroupBox1.Controls.Add(Me.cmb_Penztargep)
        Me.GroupBox1.Controls.Add(Me.lbl_Penztargep)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1161, 104)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = True
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(379, 16)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(282, 82)
        Me.Usr_DatumTolIg1.TabIndex = 11
        '
        'cmb_FizetesiMod
        '
        Me.cmb_FizetesiMod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_FizetesiMod.FormattingEnabled = True
        Me.cmb_FizetesiMod.Location = New System.Drawing.Point(675, 40)
        Me.cmb_FizetesiMod.Name = "cmb_FizetesiMod"
        Me.cmb_FizetesiMod.Size = New System.Drawing.Size(160, 21)
        Me.cmb_FizetesiMod.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(672, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Fizetési mód:"
        '
        'cmb_Raktar
        '
        Me.cmb_Raktar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Raktar.FormattingEnabled = True
        Me.cmb_Raktar.Location = New System.Drawing.Point(200, 40)
        Me.cmb_Raktar.Name = "cmb_Raktar"
        Me.cmb_Raktar.Size = New System.Drawing.Size(160, 21)
        Me.cmb_Raktar.TabIndex = 8
        '
        'lbl_Raktar
        '
        Me.lbl_Raktar.AutoSize = True
        Me.lbl_Raktar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Raktar.Location = New System.Drawing.Point(200, 24)
        Me.lbl_Raktar.Name = "lbl_Raktar"
        Me.lbl_Raktar.Size = New System.Drawing.Size(49, 13)
        Me.lbl_Raktar.TabIndex = 7
        Me.lbl_Raktar.Text = "Raktár:"
        '
        'cmb_Penztargep
        '
        Me.cmb_Penztargep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Penztargep.FormattingEnabled = True
        Me.cmb_Penztargep.Location = New System.Drawing.Point(16, 40)
        Me.cmb_Penztargep.Name = "cmb_Penztargep"
        Me.cmb_Penztargep.Size = New System.Drawing.Size(168, 21)
        Me.cmb_Penztargep.TabIndex = 1
        '
        'lbl_Penztargep
        '
        Me.lbl_Penztargep.AutoSize = True
        Me.lbl_Penztargep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Penztargep.Location = New System.Drawing.Point(16, 24)
        Me.lbl_Penztargep.Name = "lbl_Penztargep"
        Me.lbl_Penztargep.Size = New System.Drawing.Size(75, 13)
        Me.lbl_Penztargep.TabIndex = 0
        Me.lbl_Penztargep.Text = "Pénztárgép:"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(16, 565)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 28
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
        Me.cmd_Megsem.Location = New System.Drawing.Point(16, 501)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 27
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'grp_Gyorsinfo
        '
        Me.grp_Gyorsinfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Gyorsinfo.Controls.Add(Me.PictureBox2)
        Me.grp_Gyorsinfo.Controls.Add(Me.PictureBox1)
        Me.grp_Gyorsinfo.Controls.Add(Me.txt_HaszonBrutto)
        Me.grp_Gyorsinfo.Controls.Add(Me.Label9)
        Me.grp_Gyorsinfo.Controls.Add(Me.txt_HaszonNetto)
        Me.grp_Gyorsinfo.Controls.Add(Me.Label10)
        Me.grp_Gyorsinfo.Controls.Add(Me.txt_EladBrutto)
        Me.grp_Gyorsinfo.Controls.Add(Me.Label7)
        Me.grp_Gyorsinfo.Controls.Add(Me.txt_EladNetto)
        Me.grp_Gyorsinfo.Controls.Add(Me.Label8)
        Me.grp_Gyorsinfo.Controls.Add(Me.txt_BeszBrutto)
        Me.grp_Gyorsinfo.Controls.Add(Me.Label6)
        Me.grp_Gyorsinfo.Controls.Add(Me.txt_BeszNetto)
        Me.grp_Gyorsinfo.Controls.Add(Me.Label5)
        Me.grp_Gyorsinfo.Location = New System.Drawing.Point(120, 502)
        Me.grp_Gyorsinfo.Name = "grp_Gyorsinfo"
        Me.grp_Gyorsinfo.Size = New System.Drawing.Size(848, 80)
        Me.grp_Gyorsinfo.TabIndex = 30
        Me.grp_Gyorsinfo.TabStop = False
        Me.grp_Gyorsinfo.Text = "Összesen"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(19, 37)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 13
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(523, 37)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'txt_HaszonBrutto
        '
        Me.txt_HaszonBrutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_HaszonBrutto.Location = New System.Drawing.Point(675, 40)
        Me.txt_HaszonBrutto.Name = "txt_HaszonBrutto"
        Me.txt_HaszonBrutto.ReadOnly = True
        Me.txt_HaszonBrutto.Size = New System.Drawing.Size(112, 20)
        Me.txt_HaszonBrutto.TabIndex = 11
        Me.txt_HaszonBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(672, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Haszon bruttó:"
        '
        'txt_HaszonNetto
        '
        Me.txt_HaszonNetto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_HaszonNetto.Location = New System.Drawing.Point(552, 40)
        Me.txt_HaszonNetto.Name = "txt_HaszonNetto"
        Me.txt_HaszonNetto.ReadOnly = True
        Me.txt_HaszonNetto.Size = New System.Drawing.Size(112, 20)
        Me.txt_HaszonNetto.TabIndex = 9
        Me.txt_HaszonNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(552, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Haszon nettó:"
        '
        'txt_EladBrutto
        '
        Me.txt_EladBrutto.Location = New System.Drawing.Point(408, 40)
        Me.txt_EladBrutto.Name = "txt_EladBrutto"
        Me.txt_EladBrutto.ReadOnly = True
        Me.txt_EladBrutto.Size = New System.Drawing.Size(112, 20)
        Me.txt_EladBrutto.TabIndex = 7
        Me.txt_EladBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(408, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Eladási ár bruttó:"
        '
        'txt_EladNetto
        '
        Me.txt_EladNetto.Location = New System.Drawing.Point(288, 40)
        Me.txt_EladNetto.Name = "txt_EladNetto"
        Me.txt_EladNetto.ReadOnly = True
        Me.txt_EladNetto.Size = New System.Drawing.Size(112, 20)
        Me.txt_EladNetto.TabIndex = 5
        Me.txt_EladNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(288, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Eladási ár nettó:"
        '
        'txt_BeszBrutto
        '
        Me.txt_BeszBrutto.Location = New System.Drawing.Point(168, 40)
        Me.txt_BeszBrutto.Name = "txt_BeszBrutto"
        Me.txt_BeszBrutto.ReadOnly = True
        Me.txt_BeszBrutto.Size = New System.Drawing.Size(112, 20)
        Me.txt_BeszBrutto.TabIndex = 3
        Me.txt_BeszBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(168, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Beszerzési ár bruttó:"
        '
        'txt_BeszNetto
        '
        Me.txt_BeszNetto.Location = New System.Drawing.Point(48, 40)
        Me.txt_BeszNetto.Name = "txt_BeszNetto"
        Me.txt_BeszNetto.ReadOnly = True
        Me.txt_BeszNetto.Size = New System.Drawing.Size(112, 20)
        Me.txt_BeszNetto.TabIndex = 1
        Me.txt_BeszNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(48, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Beszerzési ár nettó:"
        '
        'cmd_Nyomtat
        '
        Me.cmd_Nyomtat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Nyomtat.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Nyomtat.Image = CType(resources.GetObject("cmd_Nyomtat.Image"), System.Drawing.Image)
        Me.cmd_Nyomtat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Nyomtat.Location = New System.Drawing.Point(1084, 502)
        Me.cmd_Nyomtat.Name = "cmd_Nyomtat"
        Me.cmd_Nyomtat.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Nyomtat.TabIndex = 55
        Me.cmd_Nyomtat.Tag = "Label7"
        Me.cmd_Nyomtat.Text = "Nyomtat / Néz"
        Me.cmd_Nyomtat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Nyomtat.UseVisualStyleBackColor = True
        Me.cmd_Nyomtat.UseWaitCursor = True
        '
        'cmnu_Nyomtatas
        '
        Me.cmnu_Nyomtatas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PénztárgépesForgalomTételesenToolStripMenuItem, Me.PénztárgépesTételreÖsszevontForgalomNyomtatásaToolStripMenuItem, Me.ToolStripMenuItem1, Me.VárárlásiRészletezőNyomtatásaToolStripMenuItem})
        Me.cmnu_Nyomtatas.Name = "cmnu_Nyomtatas"
        Me.cmnu_Nyomtatas.Size = New System.Drawing.Size(353, 76)
        '
        'PénztárgépesForgalomTételesenToolStripMenuItem
        '
        Me.PénztárgépesForgalomTételesenToolStripMenuItem.Name = "PénztárgépesForgalomTételesenToolStripMenuItem"
        Me.PénztárgépesForgalomTételesenToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.PénztárgépesForgalomTételesenToolStripMenuItem.Text = "Pénztárgépes tételes forgalom nyomtatása"
        '
        'PénztárgépesTételreÖsszevontForgalomNyomtatásaToolStripMenuItem
        '
        Me.PénztárgépesTételreÖsszevontForgalomNyomtatásaToolStripMenuItem.Name = "PénztárgépesTételreÖsszevontForgalomNyomtatásaToolStripMenuItem"
        Me.PénztárgépesTételreÖsszevontForgalomNyomtatásaToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.PénztárgépesTételreÖsszevontForgalomNyomtatásaToolStripMenuItem.Text = "Pénztárgépes tételre összevont forgalom nyomtatása"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(349, 6)
        '
        'VárárlásiRészletezőNyomtatásaToolStripMenuItem
        '
        Me.VárárlásiRészletezőNyomtatásaToolStripMenuItem.Name = "VárárlásiRészletezőNyomtatásaToolStripMenuItem"
        Me.VárárlásiRészletezőNyomtatásaToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.VárárlásiRészletezőNyomtatásaToolStripMenuItem.Text = "Várárlási részletező nyomtatása"
        '
        'cmd_XML_export
        '
        Me.cmd_XML_export.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_XML_export.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_XML_export.Image = CType(resources.GetObject("cmd_XML_export.Image"), System.Drawing.Image)
        Me.cmd_XML_export.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_XML_export.Location = New System.Drawing.Point(976, 504)
        Me.cmd_XML_export.Name = "cmd_XML_export"
        Me.cmd_XML_export.Size = New System.Drawing.Size(96, 64)
        Me.cmd_XML_export.TabIndex = 56
        Me.cmd_XML_export.Tag = "Label7"
        Me.cmd_XML_export.Text = "Forgalom export"
        Me.cmd_XML_export.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_XML_export, "Tételek mindösszesen fogyása exportálása szöveges állományba.")
        Me.cmd_XML_export.UseVisualStyleBackColor = True
        Me.cmd_XML_export.UseWaitCursor = True
        Me.cmd_XML_export.Visible = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tp_Teteles)
        Me.TabControl1.Controls.Add(Me.tp_TetelreOsszevont)
        Me.TabControl1.Controls.Add(Me.tp_TetelCsoportraOsszevont)
        Me.TabControl1.Location = New System.Drawing.Point(16, 128)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1160, 360)
        Me.TabControl1.TabIndex = 57
        '
        'tp_Teteles
        '
        Me.tp_Teteles.Controls.Add(Me.UsrGrd_Teteles)
        Me.tp_Teteles.Location = New System.Drawing.Point(4, 22)
        Me.tp_Teteles.Name = "tp_Teteles"
        Me.tp_Teteles.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Teteles.Size = New System.Drawing.Size(1152, 334)
        Me.tp_Teteles.TabIndex = 0
        Me.tp_Teteles.Text = "Tételes"
        Me.tp_Teteles.UseVisualStyleBackColor = True
        '
        'UsrGrd_Teteles
        '
        Me.UsrGrd_Teteles.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_Teteles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_Teteles.Location = New System.Drawing.Point(3, 3)
        Me.UsrGrd_Teteles.Name = "UsrGrd_Teteles"
        Me.UsrGrd_Teteles.Size = New System.Drawing.Size(1146, 328)
        Me.UsrGrd_Teteles.TabIndex = 29
        Me.UsrGrd_Teteles.TorlesMegengedett = False
        '
        'tp_TetelreOsszevont
        '
        Me.tp_TetelreOsszevont.Controls.Add(Me.UsrGrd_TetelreOsszevont)
        Me.tp_TetelreOsszevont.Location = New System.Drawing.Point(4, 22)
        Me.tp_TetelreOsszevont.Name = "tp_TetelreOsszevont"
        Me.tp_TetelreOsszevont.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_TetelreOsszevont.Size = New System.Drawing.Size(1152, 358)
        Me.tp_TetelreOsszevont.TabIndex = 1
        Me.tp_TetelreOsszevont.Text = "Tételre összevont"
        Me.tp_TetelreOsszevont.UseVisualStyleBackColor = True
        '
        'UsrGrd_TetelreOsszevont
        '
        Me.UsrGrd_TetelreOsszevont.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_TetelreOsszevont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_TetelreOsszevont.Location = New System.Drawing.Point(3, 3)
        Me.UsrGrd_TetelreOsszevont.Name = "UsrGrd_TetelreOsszevont"
        Me.UsrGrd_TetelreOsszevont.Size = New System.Drawing.Size(1146, 352)
        Me.UsrGrd_TetelreOsszevont.TabIndex = 0
        Me.UsrGrd_TetelreOsszevont.TorlesMegengedett = False
        '
        'tp_TetelCsoportraOsszevont
        '
        Me.tp_TetelCsoportraOsszevont.Controls.Add(Me.UsrGrd_TetelCsoportraOsszevont)
        Me.tp_TetelCsoportraOsszevont.Location = New System.Drawing.Point(4, 22)
        Me.tp_TetelCsoportraOsszevont.Name = "tp_TetelCsoportraOsszevont"
        Me.tp_TetelCsoportraOsszevont.Size = New System.Drawing.Size(1152, 358)
        Me.tp_TetelCsoportraOsszevont.TabIndex = 2
        Me.tp_TetelCsoportraOsszevont.Text = "Tétel csoportra összevont"
        Me.tp_TetelCsoportraOsszevont.UseVisualStyleBackColor = True
        '
        'UsrGrd_TetelCsoportraOsszevont
        '
        Me.UsrGrd_TetelCsoportraOsszevont.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_TetelCsoportraOsszevont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_TetelCsoportraOsszevont.Location = New System.Drawing.Point(0, 0)
        Me.UsrGrd_TetelCsoportraOsszevont.Name = "UsrGrd_TetelCsoportraOsszevont"
        Me.UsrGrd_TetelCsoportraOsszevont.Size = New System.Drawing.Size(1152, 358)
        Me.UsrGrd_TetelCsoportraOsszevont.TabIndex = 0
        Me.UsrGrd_TetelCsoportraOsszevont.TorlesMegengedett = False
        '
        'Usr_LogikaiMezokSzureseGridben1
        '
        Me.Usr_LogikaiMezokSzureseGridben1.Location = New System.Drawing.Point(848, 16)
        Me.Usr_LogikaiMezokSzureseGridben1.Name = "Usr_LogikaiMezokSzureseGridben1"
        Me.Usr_LogikaiMezokSzureseGridben1.Size = New System.Drawing.Size(296, 80)
        Me.Usr_LogikaiMezokSzureseGridben1.TabIndex = 12
        '
        'frm_pzt_ForgalomLekerdezes
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1191, 594)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_XML_export)
        Me.Controls.Add(Me.cmd_Nyomtat)
        Me.Controls.Add(Me.grp_Gyorsinfo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_pzt_ForgalomLekerdezes"
        Me.Text = "frm_pzt_ForgalomLekerdezes"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grp_Gyorsinfo.ResumeLayout(False)
        Me.grp_Gyorsinfo.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnu_Nyomtatas.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tp_Teteles.ResumeLayout(False)
        Me.tp_TetelreOsszevont.ResumeLayout(False)
        Me.tp_TetelCsoportraOsszevont.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_Penztargep As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Penztargep As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents UsrGrd_Teteles As most.usr_datagridview
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents grp_Gyorsinfo As System.Windows.Forms.GroupBox
    Friend WithEvents txt_BeszBrutto As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_BeszNetto As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_HaszonBrutto As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_HaszonNetto As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_EladBrutto As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_EladNetto As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmb_Raktar As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Raktar As System.Windows.Forms.Label
    Friend WithEvents cmd_Nyomtat As System.Windows.Forms.Button
    Friend WithEvents cmnu_Nyomtatas As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PénztárgépesForgalomTételesenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_XML_export As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmb_FizetesiMod As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Usr_DatumTolIg1 As most.usr_DatumTolIg
    Friend WithEvents VárárlásiRészletezőNyomtatásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents tp_Teteles As TabPage
    Friend WithEvents tp_TetelreOsszevont As TabPage
    Friend WithEvents tp_TetelCsoportraOsszevont As TabPage
    Friend WithEvents UsrGrd_TetelreOsszevont As usr_datagridview
    Friend WithEvents UsrGrd_TetelCsoportraOsszevont As usr_datagridview
    Friend WithEvents PénztárgépesTételreÖsszevontForgalomNyomtatásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents Usr_LogikaiMezokSzureseGridben1 As usr_LogikaiMezokSzureseGridben
End Class
