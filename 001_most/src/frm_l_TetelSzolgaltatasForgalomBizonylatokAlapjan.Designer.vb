<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_l_TetelSzolgaltatasForgalomBizonylatokAlapjan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_l_TetelSzolgaltatasForgalomBizonylatokAlapjan))
        Me.grp_Szures = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_Sorrend = New System.Windows.Forms.ComboBox()
        Me.lbl_Tomb = New System.Windows.Forms.Label()
        Me.cmb_Tomb = New System.Windows.Forms.ComboBox()
        Me.lbl_Biztip = New System.Windows.Forms.Label()
        Me.cmb_Biztip = New System.Windows.Forms.ComboBox()
        Me.cmd_BizonylatNyomtatása = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tp_Tetelre = New System.Windows.Forms.TabPage()
        Me.tp_TetelCsoportra = New System.Windows.Forms.TabPage()
        Me.tp_Ugyfelre = New System.Windows.Forms.TabPage()
        Me.Usrgrd_Tetelre = New most.usr_datagridview()
        Me.Usr_CheckedListbox1 = New most.usr_CheckedListbox()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.UsrCmb_ugyfel = New most.usr_ComboKeresovel()
        Me.grp_Szures.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tp_Tetelre.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_Szures
        '
        Me.grp_Szures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Szures.Controls.Add(Me.Usr_CheckedListbox1)
        Me.grp_Szures.Controls.Add(Me.Label1)
        Me.grp_Szures.Controls.Add(Me.cmb_Sorrend)
        Me.grp_Szures.Controls.Add(Me.Usr_DatumTolIg1)
        Me.grp_Szures.Controls.Add(Me.UsrCmb_ugyfel)
        Me.grp_Szures.Controls.Add(Me.lbl_Tomb)
        Me.grp_Szures.Controls.Add(Me.cmb_Tomb)
        Me.grp_Szures.Controls.Add(Me.lbl_Biztip)
        Me.grp_Szures.Controls.Add(Me.cmb_Biztip)
        Me.grp_Szures.Location = New System.Drawing.Point(8, 8)
        Me.grp_Szures.Name = "grp_Szures"
        Me.grp_Szures.Size = New System.Drawing.Size(1549, 88)
        Me.grp_Szures.TabIndex = 1
        Me.grp_Szures.TabStop = False
        Me.grp_Szures.Text = "Szűrés"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1083, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Sorrend:"
        '
        'cmb_Sorrend
        '
        Me.cmb_Sorrend.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Sorrend.FormattingEnabled = True
        Me.cmb_Sorrend.Location = New System.Drawing.Point(1083, 48)
        Me.cmb_Sorrend.Name = "cmb_Sorrend"
        Me.cmb_Sorrend.Size = New System.Drawing.Size(136, 21)
        Me.cmb_Sorrend.Sorted = True
        Me.cmb_Sorrend.TabIndex = 6
        '
        'lbl_Tomb
        '
        Me.lbl_Tomb.AutoSize = True
        Me.lbl_Tomb.Location = New System.Drawing.Point(176, 32)
        Me.lbl_Tomb.Name = "lbl_Tomb"
        Me.lbl_Tomb.Size = New System.Drawing.Size(37, 13)
        Me.lbl_Tomb.TabIndex = 3
        Me.lbl_Tomb.Text = "Tömb:"
        '
        'cmb_Tomb
        '
        Me.cmb_Tomb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Tomb.FormattingEnabled = True
        Me.cmb_Tomb.Location = New System.Drawing.Point(176, 48)
        Me.cmb_Tomb.Name = "cmb_Tomb"
        Me.cmb_Tomb.Size = New System.Drawing.Size(136, 21)
        Me.cmb_Tomb.TabIndex = 2
        '
        'lbl_Biztip
        '
        Me.lbl_Biztip.AutoSize = True
        Me.lbl_Biztip.Location = New System.Drawing.Point(24, 32)
        Me.lbl_Biztip.Name = "lbl_Biztip"
        Me.lbl_Biztip.Size = New System.Drawing.Size(76, 13)
        Me.lbl_Biztip.TabIndex = 1
        Me.lbl_Biztip.Text = "Bizonylattípus:"
        '
        'cmb_Biztip
        '
        Me.cmb_Biztip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Biztip.FormattingEnabled = True
        Me.cmb_Biztip.Location = New System.Drawing.Point(24, 48)
        Me.cmb_Biztip.Name = "cmb_Biztip"
        Me.cmb_Biztip.Size = New System.Drawing.Size(136, 21)
        Me.cmb_Biztip.TabIndex = 0
        '
        'cmd_BizonylatNyomtatása
        '
        Me.cmd_BizonylatNyomtatása.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_BizonylatNyomtatása.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_BizonylatNyomtatása.Image = CType(resources.GetObject("cmd_BizonylatNyomtatása.Image"), System.Drawing.Image)
        Me.cmd_BizonylatNyomtatása.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_BizonylatNyomtatása.Location = New System.Drawing.Point(1461, 695)
        Me.cmd_BizonylatNyomtatása.Name = "cmd_BizonylatNyomtatása"
        Me.cmd_BizonylatNyomtatása.Size = New System.Drawing.Size(96, 64)
        Me.cmd_BizonylatNyomtatása.TabIndex = 53
        Me.cmd_BizonylatNyomtatása.Tag = "Label7"
        Me.cmd_BizonylatNyomtatása.Text = "Nyomtat / Néz"
        Me.cmd_BizonylatNyomtatása.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_BizonylatNyomtatása.UseVisualStyleBackColor = True
        Me.cmd_BizonylatNyomtatása.UseWaitCursor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(8, 759)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 52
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
        Me.cmd_Megsem.Location = New System.Drawing.Point(8, 695)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 51
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tp_Tetelre)
        Me.TabControl1.Controls.Add(Me.tp_TetelCsoportra)
        Me.TabControl1.Controls.Add(Me.tp_Ugyfelre)
        Me.TabControl1.Location = New System.Drawing.Point(8, 102)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1549, 587)
        Me.TabControl1.TabIndex = 55
        '
        'tp_Tetelre
        '
        Me.tp_Tetelre.Controls.Add(Me.Usrgrd_Tetelre)
        Me.tp_Tetelre.Location = New System.Drawing.Point(4, 22)
        Me.tp_Tetelre.Name = "tp_Tetelre"
        Me.tp_Tetelre.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Tetelre.Size = New System.Drawing.Size(1541, 561)
        Me.tp_Tetelre.TabIndex = 0
        Me.tp_Tetelre.Text = "Tételre"
        Me.tp_Tetelre.UseVisualStyleBackColor = True
        '
        'tp_TetelCsoportra
        '
        Me.tp_TetelCsoportra.Location = New System.Drawing.Point(4, 22)
        Me.tp_TetelCsoportra.Name = "tp_TetelCsoportra"
        Me.tp_TetelCsoportra.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_TetelCsoportra.Size = New System.Drawing.Size(1541, 561)
        Me.tp_TetelCsoportra.TabIndex = 1
        Me.tp_TetelCsoportra.Text = "Tétel csoportra"
        Me.tp_TetelCsoportra.UseVisualStyleBackColor = True
        '
        'tp_Ugyfelre
        '
        Me.tp_Ugyfelre.Location = New System.Drawing.Point(4, 22)
        Me.tp_Ugyfelre.Name = "tp_Ugyfelre"
        Me.tp_Ugyfelre.Size = New System.Drawing.Size(1541, 561)
        Me.tp_Ugyfelre.TabIndex = 2
        Me.tp_Ugyfelre.Text = "Ügyfélre"
        Me.tp_Ugyfelre.UseVisualStyleBackColor = True
        '
        'Usrgrd_Tetelre
        '
        Me.Usrgrd_Tetelre.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usrgrd_Tetelre.BackColor = System.Drawing.Color.Transparent
        Me.Usrgrd_Tetelre.Location = New System.Drawing.Point(6, 6)
        Me.Usrgrd_Tetelre.Name = "Usrgrd_Tetelre"
        Me.Usrgrd_Tetelre.Size = New System.Drawing.Size(1529, 549)
        Me.Usrgrd_Tetelre.TabIndex = 54
        Me.Usrgrd_Tetelre.TorlesMegengedett = False
        '
        'Usr_CheckedListbox1
        '
        Me.Usr_CheckedListbox1.Location = New System.Drawing.Point(958, 32)
        Me.Usr_CheckedListbox1.Name = "Usr_CheckedListbox1"
        Me.Usr_CheckedListbox1.Size = New System.Drawing.Size(119, 44)
        Me.Usr_CheckedListbox1.Szoveg = "Tétel csoport"
        Me.Usr_CheckedListbox1.TabIndex = 8
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(728, 24)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(224, 56)
        Me.Usr_DatumTolIg1.TabIndex = 5
        '
        'UsrCmb_ugyfel
        '
        Me.UsrCmb_ugyfel.Caption = "Kiválaszt:"
        Me.UsrCmb_ugyfel.FelvitelMegengedett = False
        Me.UsrCmb_ugyfel.Kotelezo = False
        Me.UsrCmb_ugyfel.Location = New System.Drawing.Point(328, 32)
        Me.UsrCmb_ugyfel.ModositasMegengedett = False
        Me.UsrCmb_ugyfel.Name = "UsrCmb_ugyfel"
        Me.UsrCmb_ugyfel.SelectedValue = 0
        Me.UsrCmb_ugyfel.Size = New System.Drawing.Size(396, 40)
        Me.UsrCmb_ugyfel.TabIndex = 4
        '
        'frm_l_TetelSzolgaltatasForgalomBizonylatokAlapjan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1565, 782)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_BizonylatNyomtatása)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.grp_Szures)
        Me.Name = "frm_l_TetelSzolgaltatasForgalomBizonylatokAlapjan"
        Me.Text = "frm_l_TetelSzolgaltatasForgalomBizonylatokAlapjan"
        Me.grp_Szures.ResumeLayout(False)
        Me.grp_Szures.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tp_Tetelre.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_Szures As System.Windows.Forms.GroupBox
    Friend WithEvents Usr_DatumTolIg1 As most.usr_DatumTolIg
    Friend WithEvents UsrCmb_ugyfel As most.usr_ComboKeresovel
    Friend WithEvents lbl_Tomb As System.Windows.Forms.Label
    Friend WithEvents cmb_Tomb As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Biztip As System.Windows.Forms.Label
    Friend WithEvents cmb_Biztip As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_BizonylatNyomtatása As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents Usrgrd_Tetelre As most.usr_datagridview
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_Sorrend As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tp_Tetelre As System.Windows.Forms.TabPage
    Friend WithEvents tp_TetelCsoportra As System.Windows.Forms.TabPage
    Friend WithEvents tp_Ugyfelre As System.Windows.Forms.TabPage
    Friend WithEvents Usr_CheckedListbox1 As most.usr_CheckedListbox
End Class
