<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_l_BevetelekEsKiadasokBizonylatonkent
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_l_BevetelekEsKiadasokBizonylatonkent))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.UsrCmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.tc = New System.Windows.Forms.TabControl()
        Me.tp_Bizonylatonkent = New System.Windows.Forms.TabPage()
        Me.UsrGrd_Bizonylatonkent = New most.usr_datagridview()
        Me.tp_Ugyfelenkent = New System.Windows.Forms.TabPage()
        Me.UsrGrd_Ugyfelenkent = New most.usr_datagridview()
        Me.tp_Penznemekent = New System.Windows.Forms.TabPage()
        Me.UsrGrd_Penznemre = New most.usr_datagridview()
        Me.tp_Egyenleg = New System.Windows.Forms.TabPage()
        Me.usrgrd_Egyenleg = New most.usr_datagridview()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.cmd_BizonylatNyomtatása = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EgyenlegközlőEgyÜgfyélreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖsszesitettEgyenlegToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmb_Penznem = New System.Windows.Forms.ComboBox()
        Me.lbl_Penznem = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.tc.SuspendLayout()
        Me.tp_Bizonylatonkent.SuspendLayout()
        Me.tp_Ugyfelenkent.SuspendLayout()
        Me.tp_Penznemekent.SuspendLayout()
        Me.tp_Egyenleg.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lbl_Penznem)
        Me.GroupBox1.Controls.Add(Me.cmb_Penznem)
        Me.GroupBox1.Controls.Add(Me.UsrCmb_Ugyfel)
        Me.GroupBox1.Controls.Add(Me.Usr_DatumTolIg1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1028, 96)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'UsrCmb_Ugyfel
        '
        Me.UsrCmb_Ugyfel.Caption = "Kiválaszt:"
        Me.UsrCmb_Ugyfel.FelvitelMegengedett = False
        Me.UsrCmb_Ugyfel.Kotelezo = False
        Me.UsrCmb_Ugyfel.Location = New System.Drawing.Point(248, 24)
        Me.UsrCmb_Ugyfel.ModositasMegengedett = False
        Me.UsrCmb_Ugyfel.Name = "UsrCmb_Ugyfel"
        Me.UsrCmb_Ugyfel.SelectedValue = 0
        Me.UsrCmb_Ugyfel.Size = New System.Drawing.Size(396, 40)
        Me.UsrCmb_Ugyfel.TabIndex = 1
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(16, 24)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(221, 56)
        Me.Usr_DatumTolIg1.TabIndex = 0
        '
        'tc
        '
        Me.tc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tc.Controls.Add(Me.tp_Bizonylatonkent)
        Me.tc.Controls.Add(Me.tp_Ugyfelenkent)
        Me.tc.Controls.Add(Me.tp_Penznemekent)
        Me.tc.Controls.Add(Me.tp_Egyenleg)
        Me.tc.Location = New System.Drawing.Point(8, 112)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(1028, 382)
        Me.tc.TabIndex = 1
        '
        'tp_Bizonylatonkent
        '
        Me.tp_Bizonylatonkent.Controls.Add(Me.UsrGrd_Bizonylatonkent)
        Me.tp_Bizonylatonkent.Location = New System.Drawing.Point(4, 22)
        Me.tp_Bizonylatonkent.Name = "tp_Bizonylatonkent"
        Me.tp_Bizonylatonkent.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Bizonylatonkent.Size = New System.Drawing.Size(1020, 356)
        Me.tp_Bizonylatonkent.TabIndex = 0
        Me.tp_Bizonylatonkent.Text = "Bizonylatra"
        Me.tp_Bizonylatonkent.UseVisualStyleBackColor = True
        '
        'UsrGrd_Bizonylatonkent
        '
        Me.UsrGrd_Bizonylatonkent.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_Bizonylatonkent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_Bizonylatonkent.Location = New System.Drawing.Point(3, 3)
        Me.UsrGrd_Bizonylatonkent.Name = "UsrGrd_Bizonylatonkent"
        Me.UsrGrd_Bizonylatonkent.Size = New System.Drawing.Size(1014, 350)
        Me.UsrGrd_Bizonylatonkent.TabIndex = 0
        Me.UsrGrd_Bizonylatonkent.TorlesMegengedett = False
        '
        'tp_Ugyfelenkent
        '
        Me.tp_Ugyfelenkent.Controls.Add(Me.UsrGrd_Ugyfelenkent)
        Me.tp_Ugyfelenkent.Location = New System.Drawing.Point(4, 22)
        Me.tp_Ugyfelenkent.Name = "tp_Ugyfelenkent"
        Me.tp_Ugyfelenkent.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Ugyfelenkent.Size = New System.Drawing.Size(1020, 356)
        Me.tp_Ugyfelenkent.TabIndex = 1
        Me.tp_Ugyfelenkent.Text = "Ügyfélre"
        Me.tp_Ugyfelenkent.UseVisualStyleBackColor = True
        '
        'UsrGrd_Ugyfelenkent
        '
        Me.UsrGrd_Ugyfelenkent.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_Ugyfelenkent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_Ugyfelenkent.Location = New System.Drawing.Point(3, 3)
        Me.UsrGrd_Ugyfelenkent.Name = "UsrGrd_Ugyfelenkent"
        Me.UsrGrd_Ugyfelenkent.Size = New System.Drawing.Size(1014, 350)
        Me.UsrGrd_Ugyfelenkent.TabIndex = 1
        Me.UsrGrd_Ugyfelenkent.TorlesMegengedett = False
        '
        'tp_Penznemekent
        '
        Me.tp_Penznemekent.Controls.Add(Me.UsrGrd_Penznemre)
        Me.tp_Penznemekent.Location = New System.Drawing.Point(4, 22)
        Me.tp_Penznemekent.Name = "tp_Penznemekent"
        Me.tp_Penznemekent.Size = New System.Drawing.Size(1020, 356)
        Me.tp_Penznemekent.TabIndex = 2
        Me.tp_Penznemekent.Text = "Pénznemre"
        Me.tp_Penznemekent.UseVisualStyleBackColor = True
        '
        'UsrGrd_Penznemre
        '
        Me.UsrGrd_Penznemre.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_Penznemre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_Penznemre.Location = New System.Drawing.Point(0, 0)
        Me.UsrGrd_Penznemre.Name = "UsrGrd_Penznemre"
        Me.UsrGrd_Penznemre.Size = New System.Drawing.Size(1020, 356)
        Me.UsrGrd_Penznemre.TabIndex = 1
        Me.UsrGrd_Penznemre.TorlesMegengedett = False
        '
        'tp_Egyenleg
        '
        Me.tp_Egyenleg.Controls.Add(Me.usrgrd_Egyenleg)
        Me.tp_Egyenleg.Location = New System.Drawing.Point(4, 22)
        Me.tp_Egyenleg.Name = "tp_Egyenleg"
        Me.tp_Egyenleg.Size = New System.Drawing.Size(1020, 356)
        Me.tp_Egyenleg.TabIndex = 3
        Me.tp_Egyenleg.Text = "Egyenleg"
        Me.tp_Egyenleg.UseVisualStyleBackColor = True
        '
        'usrgrd_Egyenleg
        '
        Me.usrgrd_Egyenleg.BackColor = System.Drawing.Color.Transparent
        Me.usrgrd_Egyenleg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usrgrd_Egyenleg.Location = New System.Drawing.Point(0, 0)
        Me.usrgrd_Egyenleg.Name = "usrgrd_Egyenleg"
        Me.usrgrd_Egyenleg.Size = New System.Drawing.Size(1020, 356)
        Me.usrgrd_Egyenleg.TabIndex = 4
        Me.usrgrd_Egyenleg.TorlesMegengedett = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(12, 564)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 67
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
        Me.cmd_Megsem.Location = New System.Drawing.Point(12, 500)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 66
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
        'cmd_BizonylatNyomtatása
        '
        Me.cmd_BizonylatNyomtatása.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_BizonylatNyomtatása.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_BizonylatNyomtatása.Image = CType(resources.GetObject("cmd_BizonylatNyomtatása.Image"), System.Drawing.Image)
        Me.cmd_BizonylatNyomtatása.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_BizonylatNyomtatása.Location = New System.Drawing.Point(940, 502)
        Me.cmd_BizonylatNyomtatása.Name = "cmd_BizonylatNyomtatása"
        Me.cmd_BizonylatNyomtatása.Size = New System.Drawing.Size(96, 64)
        Me.cmd_BizonylatNyomtatása.TabIndex = 68
        Me.cmd_BizonylatNyomtatása.Tag = "Label7"
        Me.cmd_BizonylatNyomtatása.Text = "Nyomtat "
        Me.cmd_BizonylatNyomtatása.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_BizonylatNyomtatása.UseVisualStyleBackColor = True
        Me.cmd_BizonylatNyomtatása.UseWaitCursor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EgyenlegközlőEgyÜgfyélreToolStripMenuItem, Me.ÖsszesitettEgyenlegToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(197, 70)
        '
        'EgyenlegközlőEgyÜgfyélreToolStripMenuItem
        '
        Me.EgyenlegközlőEgyÜgfyélreToolStripMenuItem.Image = CType(resources.GetObject("EgyenlegközlőEgyÜgfyélreToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EgyenlegközlőEgyÜgfyélreToolStripMenuItem.Name = "EgyenlegközlőEgyÜgfyélreToolStripMenuItem"
        Me.EgyenlegközlőEgyÜgfyélreToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.EgyenlegközlőEgyÜgfyélreToolStripMenuItem.Text = "Egyenlegközlő ügyfélre"
        '
        'ÖsszesitettEgyenlegToolStripMenuItem
        '
        Me.ÖsszesitettEgyenlegToolStripMenuItem.Image = CType(resources.GetObject("ÖsszesitettEgyenlegToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ÖsszesitettEgyenlegToolStripMenuItem.Name = "ÖsszesitettEgyenlegToolStripMenuItem"
        Me.ÖsszesitettEgyenlegToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ÖsszesitettEgyenlegToolStripMenuItem.Text = "Összesitett egyenleg"
        '
        'cmb_Penznem
        '
        Me.cmb_Penznem.FormattingEnabled = True
        Me.cmb_Penznem.Location = New System.Drawing.Point(656, 40)
        Me.cmb_Penznem.Name = "cmb_Penznem"
        Me.cmb_Penznem.Size = New System.Drawing.Size(121, 21)
        Me.cmb_Penznem.TabIndex = 2
        '
        'lbl_Penznem
        '
        Me.lbl_Penznem.AutoSize = True
        Me.lbl_Penznem.Location = New System.Drawing.Point(656, 24)
        Me.lbl_Penznem.Name = "lbl_Penznem"
        Me.lbl_Penznem.Size = New System.Drawing.Size(54, 13)
        Me.lbl_Penznem.TabIndex = 3
        Me.lbl_Penznem.Text = "Pénznem:"
        '
        'frm_l_BevetelekEsKiadasokBizonylatonkent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1045, 588)
        Me.Controls.Add(Me.cmd_BizonylatNyomtatása)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_l_BevetelekEsKiadasokBizonylatonkent"
        Me.Text = "frm_l_BevetelekEsKiadasokBizonylatonkent"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tc.ResumeLayout(False)
        Me.tp_Bizonylatonkent.ResumeLayout(False)
        Me.tp_Ugyfelenkent.ResumeLayout(False)
        Me.tp_Penznemekent.ResumeLayout(False)
        Me.tp_Egyenleg.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Usr_DatumTolIg1 As most.usr_DatumTolIg
    Friend WithEvents UsrCmb_Ugyfel As most.usr_ComboKeresovel
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents tp_Bizonylatonkent As System.Windows.Forms.TabPage
    Friend WithEvents tp_Ugyfelenkent As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents UsrGrd_Bizonylatonkent As usr_datagridview
    Friend WithEvents UsrGrd_Ugyfelenkent As usr_datagridview
    Friend WithEvents tp_Penznemekent As System.Windows.Forms.TabPage
    Friend WithEvents UsrGrd_Penznemre As usr_datagridview
    Friend WithEvents tp_Egyenleg As System.Windows.Forms.TabPage
    Friend WithEvents usrgrd_Egyenleg As usr_datagridview
    Friend WithEvents cmd_BizonylatNyomtatása As Button
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents EgyenlegközlőEgyÜgfyélreToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÖsszesitettEgyenlegToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lbl_Penznem As Label
    Friend WithEvents cmb_Penznem As ComboBox
End Class
