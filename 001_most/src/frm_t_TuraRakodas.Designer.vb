<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_TuraRakodas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_t_TuraRakodas))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_Bizonylat = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_Ugyfel = New System.Windows.Forms.ComboBox()
        Me.chk_ElinditottTurakatIsMutassa = New System.Windows.Forms.CheckBox()
        Me.lbl_TuraElnevezese = New System.Windows.Forms.Label()
        Me.dtp_TuraDatum = New System.Windows.Forms.DateTimePicker()
        Me.lbl_Datum = New System.Windows.Forms.Label()
        Me.cmb_TuraElnevezese = New System.Windows.Forms.ComboBox()
        Me.cmd_BizonylatNyomtatása = New System.Windows.Forms.Button()
        Me.cmd_Felvitel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Torles = New System.Windows.Forms.Button()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TúraÖsszesítőGépkocsiraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TúraÖsszesítőÜgyfélreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TúraÖsszesítőTermékreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmb_Bizonylat)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmb_Ugyfel)
        Me.GroupBox1.Controls.Add(Me.chk_ElinditottTurakatIsMutassa)
        Me.GroupBox1.Controls.Add(Me.lbl_TuraElnevezese)
        Me.GroupBox1.Controls.Add(Me.dtp_TuraDatum)
        Me.GroupBox1.Controls.Add(Me.lbl_Datum)
        Me.GroupBox1.Controls.Add(Me.cmb_TuraElnevezese)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(913, 104)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(528, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Bizonylat:"
        '
        'cmb_Bizonylat
        '
        Me.cmb_Bizonylat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Bizonylat.FormattingEnabled = True
        Me.cmb_Bizonylat.Location = New System.Drawing.Point(528, 48)
        Me.cmb_Bizonylat.Name = "cmb_Bizonylat"
        Me.cmb_Bizonylat.Size = New System.Drawing.Size(208, 21)
        Me.cmb_Bizonylat.TabIndex = 35
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(304, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Ügyfél:"
        '
        'cmb_Ugyfel
        '
        Me.cmb_Ugyfel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Ugyfel.FormattingEnabled = True
        Me.cmb_Ugyfel.Location = New System.Drawing.Point(304, 48)
        Me.cmb_Ugyfel.Name = "cmb_Ugyfel"
        Me.cmb_Ugyfel.Size = New System.Drawing.Size(208, 21)
        Me.cmb_Ugyfel.TabIndex = 33
        '
        'chk_ElinditottTurakatIsMutassa
        '
        Me.chk_ElinditottTurakatIsMutassa.AutoSize = True
        Me.chk_ElinditottTurakatIsMutassa.Location = New System.Drawing.Point(16, 80)
        Me.chk_ElinditottTurakatIsMutassa.Name = "chk_ElinditottTurakatIsMutassa"
        Me.chk_ElinditottTurakatIsMutassa.Size = New System.Drawing.Size(176, 17)
        Me.chk_ElinditottTurakatIsMutassa.TabIndex = 32
        Me.chk_ElinditottTurakatIsMutassa.Text = "Már elindított túrákat is mutassa"
        Me.chk_ElinditottTurakatIsMutassa.UseVisualStyleBackColor = True
        '
        'lbl_TuraElnevezese
        '
        Me.lbl_TuraElnevezese.AutoSize = True
        Me.lbl_TuraElnevezese.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_TuraElnevezese.Location = New System.Drawing.Point(16, 32)
        Me.lbl_TuraElnevezese.Name = "lbl_TuraElnevezese"
        Me.lbl_TuraElnevezese.Size = New System.Drawing.Size(105, 13)
        Me.lbl_TuraElnevezese.TabIndex = 31
        Me.lbl_TuraElnevezese.Text = "Túra elnevezése:"
        '
        'dtp_TuraDatum
        '
        Me.dtp_TuraDatum.CustomFormat = "yyyy.MM.dd"
        Me.dtp_TuraDatum.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_TuraDatum.Location = New System.Drawing.Point(160, 48)
        Me.dtp_TuraDatum.Name = "dtp_TuraDatum"
        Me.dtp_TuraDatum.Size = New System.Drawing.Size(128, 20)
        Me.dtp_TuraDatum.TabIndex = 30
        '
        'lbl_Datum
        '
        Me.lbl_Datum.AutoSize = True
        Me.lbl_Datum.Location = New System.Drawing.Point(160, 32)
        Me.lbl_Datum.Name = "lbl_Datum"
        Me.lbl_Datum.Size = New System.Drawing.Size(41, 13)
        Me.lbl_Datum.TabIndex = 29
        Me.lbl_Datum.Text = "Dátum:"
        '
        'cmb_TuraElnevezese
        '
        Me.cmb_TuraElnevezese.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_TuraElnevezese.FormattingEnabled = True
        Me.cmb_TuraElnevezese.Location = New System.Drawing.Point(16, 48)
        Me.cmb_TuraElnevezese.Name = "cmb_TuraElnevezese"
        Me.cmb_TuraElnevezese.Size = New System.Drawing.Size(128, 21)
        Me.cmb_TuraElnevezese.TabIndex = 27
        '
        'cmd_BizonylatNyomtatása
        '
        Me.cmd_BizonylatNyomtatása.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_BizonylatNyomtatása.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_BizonylatNyomtatása.Image = CType(resources.GetObject("cmd_BizonylatNyomtatása.Image"), System.Drawing.Image)
        Me.cmd_BizonylatNyomtatása.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_BizonylatNyomtatása.Location = New System.Drawing.Point(721, 368)
        Me.cmd_BizonylatNyomtatása.Name = "cmd_BizonylatNyomtatása"
        Me.cmd_BizonylatNyomtatása.Size = New System.Drawing.Size(96, 64)
        Me.cmd_BizonylatNyomtatása.TabIndex = 55
        Me.cmd_BizonylatNyomtatása.Tag = "Label7"
        Me.cmd_BizonylatNyomtatása.Text = "Nyomtat / Néz"
        Me.cmd_BizonylatNyomtatása.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_BizonylatNyomtatása.UseVisualStyleBackColor = True
        Me.cmd_BizonylatNyomtatása.UseWaitCursor = True
        '
        'cmd_Felvitel
        '
        Me.cmd_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Felvitel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Felvitel.Image = CType(resources.GetObject("cmd_Felvitel.Image"), System.Drawing.Image)
        Me.cmd_Felvitel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Felvitel.Location = New System.Drawing.Point(825, 368)
        Me.cmd_Felvitel.Name = "cmd_Felvitel"
        Me.cmd_Felvitel.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Felvitel.TabIndex = 56
        Me.cmd_Felvitel.Tag = "Label7"
        Me.cmd_Felvitel.Text = "Túra elindít"
        Me.cmd_Felvitel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Felvitel, "Túra indítása, tételeinek levétele készletről, ráterhelés gépkocsira.")
        Me.cmd_Felvitel.UseVisualStyleBackColor = True
        Me.cmd_Felvitel.UseWaitCursor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(8, 368)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 58
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Ablak bezárása.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'cmd_Torles
        '
        Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torles.Image = CType(resources.GetObject("cmd_Torles.Image"), System.Drawing.Image)
        Me.cmd_Torles.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Torles.Location = New System.Drawing.Point(112, 368)
        Me.cmd_Torles.Name = "cmd_Torles"
        Me.cmd_Torles.Size = New System.Drawing.Size(96, 66)
        Me.cmd_Torles.TabIndex = 59
        Me.cmd_Torles.Tag = ""
        Me.cmd_Torles.Text = "Túra törlése"
        Me.cmd_Torles.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Torles, "Kijelölt túra vagy túrák törlése.")
        Me.cmd_Torles.UseVisualStyleBackColor = True
        '
        'tmr_Load
        '
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TúraÖsszesítőGépkocsiraToolStripMenuItem, Me.TúraÖsszesítőÜgyfélreToolStripMenuItem, Me.TúraÖsszesítőTermékreToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(209, 70)
        '
        'TúraÖsszesítőGépkocsiraToolStripMenuItem
        '
        Me.TúraÖsszesítőGépkocsiraToolStripMenuItem.Image = CType(resources.GetObject("TúraÖsszesítőGépkocsiraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TúraÖsszesítőGépkocsiraToolStripMenuItem.Name = "TúraÖsszesítőGépkocsiraToolStripMenuItem"
        Me.TúraÖsszesítőGépkocsiraToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.TúraÖsszesítőGépkocsiraToolStripMenuItem.Text = "Túra összesítő gépkocsira"
        '
        'TúraÖsszesítőÜgyfélreToolStripMenuItem
        '
        Me.TúraÖsszesítőÜgyfélreToolStripMenuItem.Image = CType(resources.GetObject("TúraÖsszesítőÜgyfélreToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TúraÖsszesítőÜgyfélreToolStripMenuItem.Name = "TúraÖsszesítőÜgyfélreToolStripMenuItem"
        Me.TúraÖsszesítőÜgyfélreToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.TúraÖsszesítőÜgyfélreToolStripMenuItem.Text = "Túra összesítő ügyfélre"
        '
        'TúraÖsszesítőTermékreToolStripMenuItem
        '
        Me.TúraÖsszesítőTermékreToolStripMenuItem.Image = CType(resources.GetObject("TúraÖsszesítőTermékreToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TúraÖsszesítőTermékreToolStripMenuItem.Name = "TúraÖsszesítőTermékreToolStripMenuItem"
        Me.TúraÖsszesítőTermékreToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.TúraÖsszesítőTermékreToolStripMenuItem.Text = "Túra összesítő termékre"
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(8, 128)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(913, 232)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'frm_t_TuraRakodas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(931, 444)
        Me.Controls.Add(Me.cmd_Torles)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Felvitel)
        Me.Controls.Add(Me.cmd_BizonylatNyomtatása)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_t_TuraRakodas"
        Me.Text = "frm_T_TuraRakodas"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_TuraElnevezese As System.Windows.Forms.ComboBox
    Friend WithEvents dtp_TuraDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_Datum As System.Windows.Forms.Label
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents cmd_BizonylatNyomtatása As System.Windows.Forms.Button
    Friend WithEvents cmd_Felvitel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents lbl_TuraElnevezese As System.Windows.Forms.Label
    Friend WithEvents chk_ElinditottTurakatIsMutassa As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TúraÖsszesítőGépkocsiraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TúraÖsszesítőÜgyfélreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TúraÖsszesítőTermékreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Torles As System.Windows.Forms.Button
    Friend WithEvents Label2 As Label
    Friend WithEvents cmb_Bizonylat As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmb_Ugyfel As ComboBox
End Class
