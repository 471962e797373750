<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Gy_AlapanyagIgenyGyartasiTetelenkent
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Gy_AlapanyagIgenyGyartasiTetelenkent))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.UsrCmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_DatumMezoSzureshez = New System.Windows.Forms.ComboBox()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_CsatoltFileok = New System.Windows.Forms.Button()
        Me.cmnu_CsatoltFileok = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SzülőTételDokumentumaiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GyermekTételDukomentumokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmd_Rendelesbe = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Foglalasba = New System.Windows.Forms.Button()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.rdo_AlapanyagStatusz_Elerheto = New System.Windows.Forms.RadioButton()
        Me.rdo_AlapanyagStatusz_NemElerheto = New System.Windows.Forms.RadioButton()
        Me.rdo_AlapanyagStatusz_Mindegy = New System.Windows.Forms.RadioButton()
        Me.grp_AlapanyagStatusza = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.cmnu_CsatoltFileok.SuspendLayout()
        Me.grp_AlapanyagStatusza.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.grp_AlapanyagStatusza)
        Me.GroupBox1.Controls.Add(Me.UsrCmb_Ugyfel)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmb_DatumMezoSzureshez)
        Me.GroupBox1.Controls.Add(Me.Usr_DatumTolIg1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1328, 121)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'UsrCmb_Ugyfel
        '
        Me.UsrCmb_Ugyfel.Caption = "Kiválaszt:"
        Me.UsrCmb_Ugyfel.FelvitelMegengedett = False
        Me.UsrCmb_Ugyfel.Kotelezo = False
        Me.UsrCmb_Ugyfel.Location = New System.Drawing.Point(470, 37)
        Me.UsrCmb_Ugyfel.ModositasMegengedett = False
        Me.UsrCmb_Ugyfel.Name = "UsrCmb_Ugyfel"
        Me.UsrCmb_Ugyfel.SelectedValue = 0
        Me.UsrCmb_Ugyfel.Size = New System.Drawing.Size(439, 49)
        Me.UsrCmb_Ugyfel.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(257, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Dátum mező szűréshez:"
        '
        'cmb_DatumMezoSzureshez
        '
        Me.cmb_DatumMezoSzureshez.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_DatumMezoSzureshez.FormattingEnabled = True
        Me.cmb_DatumMezoSzureshez.Location = New System.Drawing.Point(260, 53)
        Me.cmb_DatumMezoSzureshez.Name = "cmb_DatumMezoSzureshez"
        Me.cmb_DatumMezoSzureshez.Size = New System.Drawing.Size(193, 21)
        Me.cmb_DatumMezoSzureshez.TabIndex = 1
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(17, 28)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(225, 58)
        Me.Usr_DatumTolIg1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(12, 422)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 55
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
        Me.cmd_Megsem.Location = New System.Drawing.Point(12, 358)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 54
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_CsatoltFileok
        '
        Me.cmd_CsatoltFileok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_CsatoltFileok.Image = CType(resources.GetObject("cmd_CsatoltFileok.Image"), System.Drawing.Image)
        Me.cmd_CsatoltFileok.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_CsatoltFileok.Location = New System.Drawing.Point(1244, 358)
        Me.cmd_CsatoltFileok.Name = "cmd_CsatoltFileok"
        Me.cmd_CsatoltFileok.Size = New System.Drawing.Size(96, 64)
        Me.cmd_CsatoltFileok.TabIndex = 68
        Me.cmd_CsatoltFileok.Tag = "Label5"
        Me.cmd_CsatoltFileok.Text = "Dokumentumok"
        Me.cmd_CsatoltFileok.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_CsatoltFileok.UseVisualStyleBackColor = True
        '
        'cmnu_CsatoltFileok
        '
        Me.cmnu_CsatoltFileok.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SzülőTételDokumentumaiToolStripMenuItem, Me.GyermekTételDukomentumokToolStripMenuItem})
        Me.cmnu_CsatoltFileok.Name = "cmnu_CsatoltFileok"
        Me.cmnu_CsatoltFileok.Size = New System.Drawing.Size(237, 48)
        '
        'SzülőTételDokumentumaiToolStripMenuItem
        '
        Me.SzülőTételDokumentumaiToolStripMenuItem.Name = "SzülőTételDokumentumaiToolStripMenuItem"
        Me.SzülőTételDokumentumaiToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.SzülőTételDokumentumaiToolStripMenuItem.Text = "Szülő tétel dokumentumok"
        '
        'GyermekTételDukomentumokToolStripMenuItem
        '
        Me.GyermekTételDukomentumokToolStripMenuItem.Name = "GyermekTételDukomentumokToolStripMenuItem"
        Me.GyermekTételDukomentumokToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.GyermekTételDukomentumokToolStripMenuItem.Text = "Gyermek tétel dukomentumok"
        '
        'cmd_Rendelesbe
        '
        Me.cmd_Rendelesbe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendelesbe.Image = CType(resources.GetObject("cmd_Rendelesbe.Image"), System.Drawing.Image)
        Me.cmd_Rendelesbe.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Rendelesbe.Location = New System.Drawing.Point(1142, 358)
        Me.cmd_Rendelesbe.Name = "cmd_Rendelesbe"
        Me.cmd_Rendelesbe.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Rendelesbe.TabIndex = 69
        Me.cmd_Rendelesbe.Tag = "Label5"
        Me.cmd_Rendelesbe.Text = "Rendelésbe"
        Me.cmd_Rendelesbe.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Rendelesbe, "Egy vayg több kijelölt tételt feltesz a rendelésre feladott tételek közé.")
        Me.cmd_Rendelesbe.UseVisualStyleBackColor = True
        '
        'cmd_Foglalasba
        '
        Me.cmd_Foglalasba.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Foglalasba.Image = CType(resources.GetObject("cmd_Foglalasba.Image"), System.Drawing.Image)
        Me.cmd_Foglalasba.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Foglalasba.Location = New System.Drawing.Point(1040, 358)
        Me.cmd_Foglalasba.Name = "cmd_Foglalasba"
        Me.cmd_Foglalasba.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Foglalasba.TabIndex = 70
        Me.cmd_Foglalasba.Tag = "Label5"
        Me.cmd_Foglalasba.Text = "Foglalásba"
        Me.cmd_Foglalasba.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Foglalasba, "Egy vagy több tétel készleten foglalásba tétele .")
        Me.cmd_Foglalasba.UseVisualStyleBackColor = True
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(12, 139)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1328, 213)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'rdo_AlapanyagStatusz_Elerheto
        '
        Me.rdo_AlapanyagStatusz_Elerheto.AutoSize = True
        Me.rdo_AlapanyagStatusz_Elerheto.ForeColor = System.Drawing.Color.Green
        Me.rdo_AlapanyagStatusz_Elerheto.Location = New System.Drawing.Point(16, 48)
        Me.rdo_AlapanyagStatusz_Elerheto.Name = "rdo_AlapanyagStatusz_Elerheto"
        Me.rdo_AlapanyagStatusz_Elerheto.Size = New System.Drawing.Size(157, 17)
        Me.rdo_AlapanyagStatusz_Elerheto.TabIndex = 4
        Me.rdo_AlapanyagStatusz_Elerheto.Text = "Alapanyag rendelkezésre áll"
        Me.rdo_AlapanyagStatusz_Elerheto.UseVisualStyleBackColor = True
        '
        'rdo_AlapanyagStatusz_NemElerheto
        '
        Me.rdo_AlapanyagStatusz_NemElerheto.AutoSize = True
        Me.rdo_AlapanyagStatusz_NemElerheto.ForeColor = System.Drawing.Color.Red
        Me.rdo_AlapanyagStatusz_NemElerheto.Location = New System.Drawing.Point(16, 72)
        Me.rdo_AlapanyagStatusz_NemElerheto.Name = "rdo_AlapanyagStatusz_NemElerheto"
        Me.rdo_AlapanyagStatusz_NemElerheto.Size = New System.Drawing.Size(151, 17)
        Me.rdo_AlapanyagStatusz_NemElerheto.TabIndex = 5
        Me.rdo_AlapanyagStatusz_NemElerheto.Text = "Nincs elegendő alapanyag"
        Me.rdo_AlapanyagStatusz_NemElerheto.UseVisualStyleBackColor = True
        '
        'rdo_AlapanyagStatusz_Mindegy
        '
        Me.rdo_AlapanyagStatusz_Mindegy.AutoSize = True
        Me.rdo_AlapanyagStatusz_Mindegy.Checked = True
        Me.rdo_AlapanyagStatusz_Mindegy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdo_AlapanyagStatusz_Mindegy.Location = New System.Drawing.Point(16, 24)
        Me.rdo_AlapanyagStatusz_Mindegy.Name = "rdo_AlapanyagStatusz_Mindegy"
        Me.rdo_AlapanyagStatusz_Mindegy.Size = New System.Drawing.Size(65, 17)
        Me.rdo_AlapanyagStatusz_Mindegy.TabIndex = 6
        Me.rdo_AlapanyagStatusz_Mindegy.TabStop = True
        Me.rdo_AlapanyagStatusz_Mindegy.Text = "Mindegy"
        Me.rdo_AlapanyagStatusz_Mindegy.UseVisualStyleBackColor = True
        '
        'grp_AlapanyagStatusza
        '
        Me.grp_AlapanyagStatusza.Controls.Add(Me.rdo_AlapanyagStatusz_Mindegy)
        Me.grp_AlapanyagStatusza.Controls.Add(Me.rdo_AlapanyagStatusz_Elerheto)
        Me.grp_AlapanyagStatusza.Controls.Add(Me.rdo_AlapanyagStatusz_NemElerheto)
        Me.grp_AlapanyagStatusza.Location = New System.Drawing.Point(920, 16)
        Me.grp_AlapanyagStatusza.Name = "grp_AlapanyagStatusza"
        Me.grp_AlapanyagStatusza.Size = New System.Drawing.Size(240, 96)
        Me.grp_AlapanyagStatusza.TabIndex = 7
        Me.grp_AlapanyagStatusza.TabStop = False
        Me.grp_AlapanyagStatusza.Text = "Alapanyag készlete"
        '
        'frm_Gy_AlapanyagIgenyGyartasiTetelenkent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1352, 450)
        Me.Controls.Add(Me.cmd_Foglalasba)
        Me.Controls.Add(Me.cmd_Rendelesbe)
        Me.Controls.Add(Me.cmd_CsatoltFileok)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_Gy_AlapanyagIgenyGyartasiTetelenkent"
        Me.Text = "frm_Gy_AlapanyagIgenyGyartasiTetelenkent"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.cmnu_CsatoltFileok.ResumeLayout(False)
        Me.grp_AlapanyagStatusza.ResumeLayout(False)
        Me.grp_AlapanyagStatusza.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents UsrCmb_Ugyfel As usr_ComboKeresovel
    Friend WithEvents Label1 As Label
    Friend WithEvents cmb_DatumMezoSzureshez As ComboBox
    Friend WithEvents Usr_DatumTolIg1 As usr_DatumTolIg
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_CsatoltFileok As Button
    Friend WithEvents cmnu_CsatoltFileok As ContextMenuStrip
    Friend WithEvents SzülőTételDokumentumaiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GyermekTételDukomentumokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_Rendelesbe As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmd_Foglalasba As Button
    Friend WithEvents rdo_AlapanyagStatusz_Elerheto As RadioButton
    Friend WithEvents rdo_AlapanyagStatusz_NemElerheto As RadioButton
    Friend WithEvents grp_AlapanyagStatusza As GroupBox
    Friend WithEvents rdo_AlapanyagStatusz_Mindegy As RadioButton
End Class
