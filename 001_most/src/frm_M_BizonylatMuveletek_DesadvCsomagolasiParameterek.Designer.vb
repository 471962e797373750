<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_M_BizonylatMuveletek_DesadvCsomagolasiParameterek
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_M_BizonylatMuveletek_DesadvCsomagolasiParameterek))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lbl_RaklapokSzama = New System.Windows.Forms.Label
        Me.rdo_RaklapHasznalat_Raklapos = New System.Windows.Forms.RadioButton
        Me.rdo_RaklapHasznalat_NincsRaklap = New System.Windows.Forms.RadioButton
        Me.nud_RaklapokSzama = New System.Windows.Forms.NumericUpDown
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.UsrGrd_BizonylatForras = New most.usr_datagridview
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.cmd_Minus = New System.Windows.Forms.Button
        Me.cmd_Plus = New System.Windows.Forms.Button
        Me.cmd_Megsem = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_MentesFileba = New System.Windows.Forms.Button
        Me.cmd_KuldesSzerverre = New System.Windows.Forms.Button
        Me.cmd_Bezar = New System.Windows.Forms.Button
        Me.pnl_NincsRaklapAdatok = New System.Windows.Forms.Panel
        Me.UsrGrd_Rakomany = New most.usr_datagridview
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmd_Import = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nud_RaklapokSzama, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.pnl_NincsRaklapAdatok.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.SplitContainer1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(793, 633)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 16)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmd_Import)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmd_Minus)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmd_Plus)
        Me.SplitContainer1.Size = New System.Drawing.Size(787, 614)
        Me.SplitContainer1.SplitterDistance = 400
        Me.SplitContainer1.TabIndex = 5
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.lbl_RaklapokSzama)
        Me.GroupBox2.Controls.Add(Me.rdo_RaklapHasznalat_Raklapos)
        Me.GroupBox2.Controls.Add(Me.rdo_RaklapHasznalat_NincsRaklap)
        Me.GroupBox2.Controls.Add(Me.nud_RaklapokSzama)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(385, 128)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Raklaphasználat"
        '
        'lbl_RaklapokSzama
        '
        Me.lbl_RaklapokSzama.AutoSize = True
        Me.lbl_RaklapokSzama.Enabled = False
        Me.lbl_RaklapokSzama.Location = New System.Drawing.Point(48, 72)
        Me.lbl_RaklapokSzama.Name = "lbl_RaklapokSzama"
        Me.lbl_RaklapokSzama.Size = New System.Drawing.Size(89, 13)
        Me.lbl_RaklapokSzama.TabIndex = 3
        Me.lbl_RaklapokSzama.Text = "Raklapok száma:"
        '
        'rdo_RaklapHasznalat_Raklapos
        '
        Me.rdo_RaklapHasznalat_Raklapos.AutoSize = True
        Me.rdo_RaklapHasznalat_Raklapos.Enabled = False
        Me.rdo_RaklapHasznalat_Raklapos.Location = New System.Drawing.Point(16, 48)
        Me.rdo_RaklapHasznalat_Raklapos.Name = "rdo_RaklapHasznalat_Raklapos"
        Me.rdo_RaklapHasznalat_Raklapos.Size = New System.Drawing.Size(165, 17)
        Me.rdo_RaklapHasznalat_Raklapos.TabIndex = 1
        Me.rdo_RaklapHasznalat_Raklapos.Text = "Raklapos, szendvics raklap is"
        Me.rdo_RaklapHasznalat_Raklapos.UseVisualStyleBackColor = True
        '
        'rdo_RaklapHasznalat_NincsRaklap
        '
        Me.rdo_RaklapHasznalat_NincsRaklap.AutoSize = True
        Me.rdo_RaklapHasznalat_NincsRaklap.Location = New System.Drawing.Point(16, 24)
        Me.rdo_RaklapHasznalat_NincsRaklap.Name = "rdo_RaklapHasznalat_NincsRaklap"
        Me.rdo_RaklapHasznalat_NincsRaklap.Size = New System.Drawing.Size(157, 17)
        Me.rdo_RaklapHasznalat_NincsRaklap.TabIndex = 0
        Me.rdo_RaklapHasznalat_NincsRaklap.Text = "Nincs raklap, padlóra pakolt"
        Me.rdo_RaklapHasznalat_NincsRaklap.UseVisualStyleBackColor = True
        '
        'nud_RaklapokSzama
        '
        Me.nud_RaklapokSzama.Enabled = False
        Me.nud_RaklapokSzama.Location = New System.Drawing.Point(48, 88)
        Me.nud_RaklapokSzama.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nud_RaklapokSzama.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_RaklapokSzama.Name = "nud_RaklapokSzama"
        Me.nud_RaklapokSzama.Size = New System.Drawing.Size(128, 20)
        Me.nud_RaklapokSzama.TabIndex = 2
        Me.nud_RaklapokSzama.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.UsrGrd_BizonylatForras)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 144)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(385, 462)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Bizonylat tételsorai"
        '
        'UsrGrd_BizonylatForras
        '
        Me.UsrGrd_BizonylatForras.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_BizonylatForras.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_BizonylatForras.Location = New System.Drawing.Point(3, 16)
        Me.UsrGrd_BizonylatForras.Name = "UsrGrd_BizonylatForras"
        Me.UsrGrd_BizonylatForras.Size = New System.Drawing.Size(379, 443)
        Me.UsrGrd_BizonylatForras.TabIndex = 0
        Me.UsrGrd_BizonylatForras.TorlesMegengedett = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(64, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(310, 598)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(302, 572)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cmd_Minus
        '
        Me.cmd_Minus.Image = CType(resources.GetObject("cmd_Minus.Image"), System.Drawing.Image)
        Me.cmd_Minus.Location = New System.Drawing.Point(8, 208)
        Me.cmd_Minus.Name = "cmd_Minus"
        Me.cmd_Minus.Size = New System.Drawing.Size(48, 48)
        Me.cmd_Minus.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmd_Minus, "Egy vagy több tétel levétele a szállítmányról.")
        Me.cmd_Minus.UseVisualStyleBackColor = True
        '
        'cmd_Plus
        '
        Me.cmd_Plus.Image = CType(resources.GetObject("cmd_Plus.Image"), System.Drawing.Image)
        Me.cmd_Plus.Location = New System.Drawing.Point(8, 152)
        Me.cmd_Plus.Name = "cmd_Plus"
        Me.cmd_Plus.Size = New System.Drawing.Size(48, 48)
        Me.cmd_Plus.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmd_Plus, "Egy vagy több kijelölt tétel felvétele a szállítmányra.")
        Me.cmd_Plus.UseVisualStyleBackColor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Megsem.Location = New System.Drawing.Point(176, 659)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Megsem.Size = New System.Drawing.Size(160, 48)
        Me.cmd_Megsem.TabIndex = 34
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Ablak elhagyása, az eddig felvitt adatok törlésével.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_MentesFileba
        '
        Me.cmd_MentesFileba.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_MentesFileba.Image = CType(resources.GetObject("cmd_MentesFileba.Image"), System.Drawing.Image)
        Me.cmd_MentesFileba.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_MentesFileba.Location = New System.Drawing.Point(993, 659)
        Me.cmd_MentesFileba.Name = "cmd_MentesFileba"
        Me.cmd_MentesFileba.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_MentesFileba.Size = New System.Drawing.Size(160, 48)
        Me.cmd_MentesFileba.TabIndex = 39
        Me.cmd_MentesFileba.Text = "Mentés fájlba"
        Me.cmd_MentesFileba.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_MentesFileba, "A DESADV üzenet elmentése helyi fájlba.")
        Me.cmd_MentesFileba.UseVisualStyleBackColor = True
        '
        'cmd_KuldesSzerverre
        '
        Me.cmd_KuldesSzerverre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_KuldesSzerverre.Image = CType(resources.GetObject("cmd_KuldesSzerverre.Image"), System.Drawing.Image)
        Me.cmd_KuldesSzerverre.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_KuldesSzerverre.Location = New System.Drawing.Point(825, 659)
        Me.cmd_KuldesSzerverre.Name = "cmd_KuldesSzerverre"
        Me.cmd_KuldesSzerverre.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_KuldesSzerverre.Size = New System.Drawing.Size(160, 48)
        Me.cmd_KuldesSzerverre.TabIndex = 40
        Me.cmd_KuldesSzerverre.Text = "Küldés EDI szerverre"
        Me.cmd_KuldesSzerverre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_KuldesSzerverre, "A DESADV üzenet küldése távoli EDI szerverre.")
        Me.cmd_KuldesSzerverre.UseVisualStyleBackColor = True
        '
        'cmd_Bezar
        '
        Me.cmd_Bezar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Bezar.Image = CType(resources.GetObject("cmd_Bezar.Image"), System.Drawing.Image)
        Me.cmd_Bezar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Bezar.Location = New System.Drawing.Point(8, 659)
        Me.cmd_Bezar.Name = "cmd_Bezar"
        Me.cmd_Bezar.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Bezar.Size = New System.Drawing.Size(160, 48)
        Me.cmd_Bezar.TabIndex = 41
        Me.cmd_Bezar.Tag = "Label3"
        Me.cmd_Bezar.Text = "Bezár"
        Me.cmd_Bezar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_Bezar, "Ablak bezárása, az adatok nem törlődnek.")
        Me.cmd_Bezar.UseVisualStyleBackColor = True
        '
        'pnl_NincsRaklapAdatok
        '
        Me.pnl_NincsRaklapAdatok.Controls.Add(Me.UsrGrd_Rakomany)
        Me.pnl_NincsRaklapAdatok.Location = New System.Drawing.Point(904, 16)
        Me.pnl_NincsRaklapAdatok.Name = "pnl_NincsRaklapAdatok"
        Me.pnl_NincsRaklapAdatok.Size = New System.Drawing.Size(336, 344)
        Me.pnl_NincsRaklapAdatok.TabIndex = 38
        Me.pnl_NincsRaklapAdatok.Visible = False
        '
        'UsrGrd_Rakomany
        '
        Me.UsrGrd_Rakomany.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_Rakomany.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_Rakomany.Location = New System.Drawing.Point(0, 0)
        Me.UsrGrd_Rakomany.Name = "UsrGrd_Rakomany"
        Me.UsrGrd_Rakomany.Size = New System.Drawing.Size(336, 344)
        Me.UsrGrd_Rakomany.TabIndex = 1
        Me.UsrGrd_Rakomany.TorlesMegengedett = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.Location = New System.Drawing.Point(8, 264)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(48, 8)
        Me.Panel1.TabIndex = 5
        '
        'cmd_Import
        '
        Me.cmd_Import.Image = CType(resources.GetObject("cmd_Import.Image"), System.Drawing.Image)
        Me.cmd_Import.Location = New System.Drawing.Point(8, 280)
        Me.cmd_Import.Name = "cmd_Import"
        Me.cmd_Import.Size = New System.Drawing.Size(48, 48)
        Me.cmd_Import.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmd_Import, "SSCC kódok importálása fájlból.")
        Me.cmd_Import.UseVisualStyleBackColor = True
        '
        'frm_M_BizonylatMuveletek_DesadvCsomagolasiParameterek
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1162, 722)
        Me.Controls.Add(Me.cmd_Bezar)
        Me.Controls.Add(Me.cmd_KuldesSzerverre)
        Me.Controls.Add(Me.cmd_MentesFileba)
        Me.Controls.Add(Me.pnl_NincsRaklapAdatok)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_M_BizonylatMuveletek_DesadvCsomagolasiParameterek"
        Me.Text = "frm_M_BizonylatMuveletek_DesadvCsomagolasiParameterek"
        Me.GroupBox1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nud_RaklapokSzama, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.pnl_NincsRaklapAdatok.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_RaklapHasznalat_Raklapos As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_RaklapHasznalat_NincsRaklap As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents nud_RaklapokSzama As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents UsrGrd_BizonylatForras As most.usr_datagridview
    Friend WithEvents lbl_RaklapokSzama As System.Windows.Forms.Label
    Friend WithEvents cmd_Minus As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmd_Plus As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnl_NincsRaklapAdatok As System.Windows.Forms.Panel
    Friend WithEvents UsrGrd_Rakomany As most.usr_datagridview
    Friend WithEvents cmd_MentesFileba As System.Windows.Forms.Button
    Friend WithEvents cmd_KuldesSzerverre As System.Windows.Forms.Button
    Friend WithEvents cmd_Bezar As System.Windows.Forms.Button
    Friend WithEvents cmd_Import As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
