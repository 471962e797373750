<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_VJ_VeteliJegyBongeszese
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_VJ_VeteliJegyBongeszese))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmb_VeteliJegyTomb = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_LevonasVagyTetel = New System.Windows.Forms.ComboBox()
        Me.UsrCmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.lbl_LevonasVagytetel = New System.Windows.Forms.Label()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Ervenytelenit = New System.Windows.Forms.Button()
        Me.cmd_BizonylatNyomtatása = New System.Windows.Forms.Button()
        Me.cmnu_Nyomtatas_VeteliJegy = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ElsőPéldányMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MásodikPéldényMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MindkétPéldányNyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.IdőszakiÖsszesítőNyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsrGrd_TetelesLista = New most.usr_datagridview()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.UsrGrd_VeteliJegyek = New most.usr_datagridview()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.UsrGrd_TetelreOsszevont = New most.usr_datagridview()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnu_TetelreOsszevont = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.cmnu_Nyomtatas_VeteliJegy.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmb_VeteliJegyTomb)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmb_LevonasVagyTetel)
        Me.GroupBox1.Controls.Add(Me.UsrCmb_Ugyfel)
        Me.GroupBox1.Controls.Add(Me.lbl_LevonasVagytetel)
        Me.GroupBox1.Controls.Add(Me.Usr_DatumTolIg1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1294, 120)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'cmb_VeteliJegyTomb
        '
        Me.cmb_VeteliJegyTomb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_VeteliJegyTomb.FormattingEnabled = True
        Me.cmb_VeteliJegyTomb.Items.AddRange(New Object() {" Mindegy", "Csak tételek", "Csak levonások"})
        Me.cmb_VeteliJegyTomb.Location = New System.Drawing.Point(256, 40)
        Me.cmb_VeteliJegyTomb.Name = "cmb_VeteliJegyTomb"
        Me.cmb_VeteliJegyTomb.Size = New System.Drawing.Size(272, 21)
        Me.cmb_VeteliJegyTomb.TabIndex = 63
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(256, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Vételi jegy tömb:"
        '
        'cmb_LevonasVagyTetel
        '
        Me.cmb_LevonasVagyTetel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_LevonasVagyTetel.FormattingEnabled = True
        Me.cmb_LevonasVagyTetel.Items.AddRange(New Object() {" Mindegy", "Csak tételek", "Csak levonások"})
        Me.cmb_LevonasVagyTetel.Location = New System.Drawing.Point(1040, 40)
        Me.cmb_LevonasVagyTetel.Name = "cmb_LevonasVagyTetel"
        Me.cmb_LevonasVagyTetel.Size = New System.Drawing.Size(272, 21)
        Me.cmb_LevonasVagyTetel.TabIndex = 61
        '
        'UsrCmb_Ugyfel
        '
        Me.UsrCmb_Ugyfel.Caption = "Kiválaszt:"
        Me.UsrCmb_Ugyfel.FelvitelMegengedett = False
        Me.UsrCmb_Ugyfel.Kotelezo = False
        Me.UsrCmb_Ugyfel.Location = New System.Drawing.Point(544, 24)
        Me.UsrCmb_Ugyfel.ModositasMegengedett = False
        Me.UsrCmb_Ugyfel.Name = "UsrCmb_Ugyfel"
        Me.UsrCmb_Ugyfel.SelectedValue = 0
        Me.UsrCmb_Ugyfel.Size = New System.Drawing.Size(480, 56)
        Me.UsrCmb_Ugyfel.TabIndex = 1
        '
        'lbl_LevonasVagytetel
        '
        Me.lbl_LevonasVagytetel.AutoSize = True
        Me.lbl_LevonasVagytetel.Location = New System.Drawing.Point(1040, 24)
        Me.lbl_LevonasVagytetel.Name = "lbl_LevonasVagytetel"
        Me.lbl_LevonasVagytetel.Size = New System.Drawing.Size(100, 13)
        Me.lbl_LevonasVagytetel.TabIndex = 60
        Me.lbl_LevonasVagytetel.Text = "Levonás vagy tétel:"
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(16, 24)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(224, 80)
        Me.Usr_DatumTolIg1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(8, 668)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "CTRL+F4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(8, 604)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 30
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Ervenytelenit
        '
        Me.cmd_Ervenytelenit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Ervenytelenit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Ervenytelenit.Image = CType(resources.GetObject("cmd_Ervenytelenit.Image"), System.Drawing.Image)
        Me.cmd_Ervenytelenit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Ervenytelenit.Location = New System.Drawing.Point(8, 384)
        Me.cmd_Ervenytelenit.Name = "cmd_Ervenytelenit"
        Me.cmd_Ervenytelenit.Size = New System.Drawing.Size(136, 48)
        Me.cmd_Ervenytelenit.TabIndex = 56
        Me.cmd_Ervenytelenit.Tag = "Label10"
        Me.cmd_Ervenytelenit.Text = "Érvénytelenít"
        Me.cmd_Ervenytelenit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_Ervenytelenit, "Vételi jegy érvénytelenítése raktár készlet és házipénztár bizonylatok érvénytele" &
        "nítése nélkül.")
        Me.cmd_Ervenytelenit.UseVisualStyleBackColor = True
        '
        'cmd_BizonylatNyomtatása
        '
        Me.cmd_BizonylatNyomtatása.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_BizonylatNyomtatása.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_BizonylatNyomtatása.Image = CType(resources.GetObject("cmd_BizonylatNyomtatása.Image"), System.Drawing.Image)
        Me.cmd_BizonylatNyomtatása.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_BizonylatNyomtatása.Location = New System.Drawing.Point(152, 384)
        Me.cmd_BizonylatNyomtatása.Name = "cmd_BizonylatNyomtatása"
        Me.cmd_BizonylatNyomtatása.Size = New System.Drawing.Size(136, 48)
        Me.cmd_BizonylatNyomtatása.TabIndex = 58
        Me.cmd_BizonylatNyomtatása.Tag = "Label7"
        Me.cmd_BizonylatNyomtatása.Text = "Nyomtat / Néz"
        Me.cmd_BizonylatNyomtatása.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_BizonylatNyomtatása.UseVisualStyleBackColor = True
        '
        'cmnu_Nyomtatas_VeteliJegy
        '
        Me.cmnu_Nyomtatas_VeteliJegy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ElsőPéldányMegtekintéseToolStripMenuItem, Me.MásodikPéldényMegtekintéseToolStripMenuItem, Me.ToolStripMenuItem1, Me.MindkétPéldányNyomtatásaToolStripMenuItem, Me.ToolStripMenuItem2, Me.IdőszakiÖsszesítőNyomtatásaToolStripMenuItem})
        Me.cmnu_Nyomtatas_VeteliJegy.Name = "cmnu_Nyomtatas"
        Me.cmnu_Nyomtatas_VeteliJegy.Size = New System.Drawing.Size(239, 104)
        '
        'ElsőPéldányMegtekintéseToolStripMenuItem
        '
        Me.ElsőPéldányMegtekintéseToolStripMenuItem.Name = "ElsőPéldányMegtekintéseToolStripMenuItem"
        Me.ElsőPéldányMegtekintéseToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.ElsőPéldányMegtekintéseToolStripMenuItem.Text = "Első példány megtekintése"
        '
        'MásodikPéldényMegtekintéseToolStripMenuItem
        '
        Me.MásodikPéldényMegtekintéseToolStripMenuItem.Name = "MásodikPéldényMegtekintéseToolStripMenuItem"
        Me.MásodikPéldényMegtekintéseToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.MásodikPéldényMegtekintéseToolStripMenuItem.Text = "Második példény megtekintése"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(235, 6)
        '
        'MindkétPéldányNyomtatásaToolStripMenuItem
        '
        Me.MindkétPéldányNyomtatásaToolStripMenuItem.Name = "MindkétPéldányNyomtatásaToolStripMenuItem"
        Me.MindkétPéldányNyomtatásaToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.MindkétPéldányNyomtatásaToolStripMenuItem.Text = "Mindkét példány nyomtatása"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(235, 6)
        '
        'IdőszakiÖsszesítőNyomtatásaToolStripMenuItem
        '
        Me.IdőszakiÖsszesítőNyomtatásaToolStripMenuItem.Name = "IdőszakiÖsszesítőNyomtatásaToolStripMenuItem"
        Me.IdőszakiÖsszesítőNyomtatásaToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.IdőszakiÖsszesítőNyomtatásaToolStripMenuItem.Text = "Időszaki összesítő nyomtatása"
        '
        'UsrGrd_TetelesLista
        '
        Me.UsrGrd_TetelesLista.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_TetelesLista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_TetelesLista.Location = New System.Drawing.Point(3, 3)
        Me.UsrGrd_TetelesLista.Name = "UsrGrd_TetelesLista"
        Me.UsrGrd_TetelesLista.Size = New System.Drawing.Size(1282, 432)
        Me.UsrGrd_TetelesLista.TabIndex = 1
        Me.UsrGrd_TetelesLista.TorlesMegengedett = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(8, 136)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1296, 464)
        Me.TabControl1.TabIndex = 60
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.UsrGrd_VeteliJegyek)
        Me.TabPage1.Controls.Add(Me.cmd_Ervenytelenit)
        Me.TabPage1.Controls.Add(Me.cmd_BizonylatNyomtatása)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1288, 438)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Vételi jegyek"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'UsrGrd_VeteliJegyek
        '
        Me.UsrGrd_VeteliJegyek.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UsrGrd_VeteliJegyek.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_VeteliJegyek.Location = New System.Drawing.Point(8, 8)
        Me.UsrGrd_VeteliJegyek.Name = "UsrGrd_VeteliJegyek"
        Me.UsrGrd_VeteliJegyek.Size = New System.Drawing.Size(1272, 368)
        Me.UsrGrd_VeteliJegyek.TabIndex = 0
        Me.UsrGrd_VeteliJegyek.TorlesMegengedett = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.UsrGrd_TetelesLista)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1288, 438)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Tételes lista"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.UsrGrd_TetelreOsszevont)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1288, 438)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Tételre összevont"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'UsrGrd_TetelreOsszevont
        '
        Me.UsrGrd_TetelreOsszevont.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_TetelreOsszevont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_TetelreOsszevont.Location = New System.Drawing.Point(0, 0)
        Me.UsrGrd_TetelreOsszevont.Name = "UsrGrd_TetelreOsszevont"
        Me.UsrGrd_TetelreOsszevont.Size = New System.Drawing.Size(1288, 438)
        Me.UsrGrd_TetelreOsszevont.TabIndex = 0
        Me.UsrGrd_TetelreOsszevont.TorlesMegengedett = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'cmnu_TetelreOsszevont
        '
        Me.cmnu_TetelreOsszevont.Name = "cmnu_TetelreOsszevont"
        Me.cmnu_TetelreOsszevont.Size = New System.Drawing.Size(61, 4)
        '
        'frm_VJ_VeteliJegyBongeszese
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1310, 694)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_VJ_VeteliJegyBongeszese"
        Me.Text = "frm_VJ_VeteliJegyBongeszese"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.cmnu_Nyomtatas_VeteliJegy.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Usr_DatumTolIg1 As usr_DatumTolIg
    Friend WithEvents UsrCmb_Ugyfel As usr_ComboKeresovel
    Friend WithEvents UsrGrd_TetelesLista As usr_datagridview
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Ervenytelenit As Button
    Friend WithEvents cmd_BizonylatNyomtatása As Button
    Friend WithEvents cmnu_Nyomtatas_VeteliJegy As ContextMenuStrip
    Friend WithEvents ElsőPéldányMegtekintéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MásodikPéldényMegtekintéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents MindkétPéldányNyomtatásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents UsrGrd_VeteliJegyek As usr_datagridview
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents UsrGrd_TetelreOsszevont As usr_datagridview
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents IdőszakiÖsszesítőNyomtatásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmb_LevonasVagyTetel As ComboBox
    Friend WithEvents lbl_LevonasVagytetel As Label
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents cmnu_TetelreOsszevont As ContextMenuStrip
    Friend WithEvents cmb_VeteliJegyTomb As ComboBox
    Friend WithEvents Label1 As Label
End Class
