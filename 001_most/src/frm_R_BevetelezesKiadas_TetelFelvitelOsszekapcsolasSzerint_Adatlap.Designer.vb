<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_R_BevetelezesKiadas_TetelFelvitelOsszekapcsolasSzerint_Adatlap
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
    Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
    Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.cmd_Megsem = New System.Windows.Forms.Button()
    Me.cmd_Rendben = New System.Windows.Forms.Button()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.grp_MuveletTipusa = New System.Windows.Forms.GroupBox()
    Me.rdo_Osszeallitas = New System.Windows.Forms.RadioButton()
    Me.rdo_Szetbontas = New System.Windows.Forms.RadioButton()
    Me.txt_Mertekegyseg = New System.Windows.Forms.TextBox()
    Me.UsrGrd_LejaratEsLotKivalasztasa = New most.usr_datagridview()
    Me.lbl_LejaratEsLotKivalasztasa = New System.Windows.Forms.Label()
    Me.lnk_OsszekapcsolasiListaMegtekintese = New System.Windows.Forms.LinkLabel()
    Me.nud_Mennyiseg = New System.Windows.Forms.NumericUpDown()
    Me.lbl_Mennyiseg = New System.Windows.Forms.Label()
    Me.UsrCmb_Szulotetel = New most.usr_ComboKeresovel()
    Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.StatusStrip1.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.grp_MuveletTipusa.SuspendLayout()
    CType(Me.nud_Mennyiseg, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'StatusStrip1
    '
    Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
    Me.StatusStrip1.Location = New System.Drawing.Point(0, 632)
    Me.StatusStrip1.Name = "StatusStrip1"
    Me.StatusStrip1.Size = New System.Drawing.Size(800, 22)
    Me.StatusStrip1.TabIndex = 53
    Me.StatusStrip1.Text = "StatusStrip1"
    '
    'ToolStripStatusLabel1
    '
    Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
    Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(785, 17)
    Me.ToolStripStatusLabel1.Spring = True
    '
    'cmd_Megsem
    '
    Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.cmd_Megsem.Location = New System.Drawing.Point(520, 572)
    Me.cmd_Megsem.Name = "cmd_Megsem"
    Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
    Me.cmd_Megsem.TabIndex = 51
    Me.cmd_Megsem.Tag = "Label3"
    Me.cmd_Megsem.Text = "Mégsem"
    Me.cmd_Megsem.UseVisualStyleBackColor = True
    '
    'cmd_Rendben
    '
    Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmd_Rendben.Location = New System.Drawing.Point(656, 572)
    Me.cmd_Rendben.Name = "cmd_Rendben"
    Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
    Me.cmd_Rendben.TabIndex = 52
    Me.cmd_Rendben.Tag = "Label1"
    Me.cmd_Rendben.Text = "Rendben"
    Me.cmd_Rendben.UseVisualStyleBackColor = True
    '
    'GroupBox1
    '
    Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupBox1.Controls.Add(Me.grp_MuveletTipusa)
    Me.GroupBox1.Controls.Add(Me.txt_Mertekegyseg)
    Me.GroupBox1.Controls.Add(Me.UsrGrd_LejaratEsLotKivalasztasa)
    Me.GroupBox1.Controls.Add(Me.lbl_LejaratEsLotKivalasztasa)
    Me.GroupBox1.Controls.Add(Me.lnk_OsszekapcsolasiListaMegtekintese)
    Me.GroupBox1.Controls.Add(Me.nud_Mennyiseg)
    Me.GroupBox1.Controls.Add(Me.lbl_Mennyiseg)
    Me.GroupBox1.Controls.Add(Me.UsrCmb_Szulotetel)
    Me.GroupBox1.Location = New System.Drawing.Point(8, 16)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(776, 541)
    Me.GroupBox1.TabIndex = 54
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Adatok"
    '
    'grp_MuveletTipusa
    '
    Me.grp_MuveletTipusa.Controls.Add(Me.rdo_Osszeallitas)
    Me.grp_MuveletTipusa.Controls.Add(Me.rdo_Szetbontas)
    Me.grp_MuveletTipusa.Location = New System.Drawing.Point(16, 24)
    Me.grp_MuveletTipusa.Name = "grp_MuveletTipusa"
    Me.grp_MuveletTipusa.Size = New System.Drawing.Size(744, 88)
    Me.grp_MuveletTipusa.TabIndex = 10
    Me.grp_MuveletTipusa.TabStop = False
    Me.grp_MuveletTipusa.Text = "Művelet típusa"
    '
    'rdo_Osszeallitas
    '
    Me.rdo_Osszeallitas.AutoSize = True
    Me.rdo_Osszeallitas.Enabled = False
    Me.rdo_Osszeallitas.Location = New System.Drawing.Point(160, 40)
    Me.rdo_Osszeallitas.Name = "rdo_Osszeallitas"
    Me.rdo_Osszeallitas.Size = New System.Drawing.Size(82, 17)
    Me.rdo_Osszeallitas.TabIndex = 1
    Me.rdo_Osszeallitas.Text = "Összeállítás"
    Me.rdo_Osszeallitas.UseVisualStyleBackColor = True
    '
    'rdo_Szetbontas
    '
    Me.rdo_Szetbontas.AutoSize = True
    Me.rdo_Szetbontas.Checked = True
    Me.rdo_Szetbontas.Location = New System.Drawing.Point(32, 40)
    Me.rdo_Szetbontas.Name = "rdo_Szetbontas"
    Me.rdo_Szetbontas.Size = New System.Drawing.Size(78, 17)
    Me.rdo_Szetbontas.TabIndex = 0
    Me.rdo_Szetbontas.TabStop = True
    Me.rdo_Szetbontas.Text = "Szétbontás"
    Me.rdo_Szetbontas.UseVisualStyleBackColor = True
    '
    'txt_Mertekegyseg
    '
    Me.txt_Mertekegyseg.Location = New System.Drawing.Point(208, 488)
    Me.txt_Mertekegyseg.Name = "txt_Mertekegyseg"
    Me.txt_Mertekegyseg.ReadOnly = True
    Me.txt_Mertekegyseg.Size = New System.Drawing.Size(100, 20)
    Me.txt_Mertekegyseg.TabIndex = 9
    '
    'UsrGrd_LejaratEsLotKivalasztasa
    '
    Me.UsrGrd_LejaratEsLotKivalasztasa.BackColor = System.Drawing.Color.Transparent
    Me.UsrGrd_LejaratEsLotKivalasztasa.Location = New System.Drawing.Point(16, 216)
    Me.UsrGrd_LejaratEsLotKivalasztasa.Name = "UsrGrd_LejaratEsLotKivalasztasa"
    Me.UsrGrd_LejaratEsLotKivalasztasa.Size = New System.Drawing.Size(744, 240)
    Me.UsrGrd_LejaratEsLotKivalasztasa.TabIndex = 8
    Me.UsrGrd_LejaratEsLotKivalasztasa.TorlesMegengedett = False
    '
    'lbl_LejaratEsLotKivalasztasa
    '
    Me.lbl_LejaratEsLotKivalasztasa.AutoSize = True
    Me.lbl_LejaratEsLotKivalasztasa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lbl_LejaratEsLotKivalasztasa.Location = New System.Drawing.Point(16, 200)
    Me.lbl_LejaratEsLotKivalasztasa.Name = "lbl_LejaratEsLotKivalasztasa"
    Me.lbl_LejaratEsLotKivalasztasa.Size = New System.Drawing.Size(236, 13)
    Me.lbl_LejaratEsLotKivalasztasa.TabIndex = 7
    Me.lbl_LejaratEsLotKivalasztasa.Text = "Lejárat, LOT és mennyiség kiválasztása:"
    '
    'lnk_OsszekapcsolasiListaMegtekintese
    '
    Me.lnk_OsszekapcsolasiListaMegtekintese.AutoSize = True
    Me.lnk_OsszekapcsolasiListaMegtekintese.Location = New System.Drawing.Point(16, 168)
    Me.lnk_OsszekapcsolasiListaMegtekintese.Name = "lnk_OsszekapcsolasiListaMegtekintese"
    Me.lnk_OsszekapcsolasiListaMegtekintese.Size = New System.Drawing.Size(173, 13)
    Me.lnk_OsszekapcsolasiListaMegtekintese.TabIndex = 6
    Me.lnk_OsszekapcsolasiListaMegtekintese.TabStop = True
    Me.lnk_OsszekapcsolasiListaMegtekintese.Text = "Összekapcsolási lista megtekintése"
    '
    'nud_Mennyiseg
    '
    Me.nud_Mennyiseg.Location = New System.Drawing.Point(16, 488)
    Me.nud_Mennyiseg.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
    Me.nud_Mennyiseg.Name = "nud_Mennyiseg"
    Me.nud_Mennyiseg.Size = New System.Drawing.Size(184, 20)
    Me.nud_Mennyiseg.TabIndex = 4
    '
    'lbl_Mennyiseg
    '
    Me.lbl_Mennyiseg.AutoSize = True
    Me.lbl_Mennyiseg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lbl_Mennyiseg.Location = New System.Drawing.Point(16, 472)
    Me.lbl_Mennyiseg.Name = "lbl_Mennyiseg"
    Me.lbl_Mennyiseg.Size = New System.Drawing.Size(71, 13)
    Me.lbl_Mennyiseg.TabIndex = 3
    Me.lbl_Mennyiseg.Text = "Mennyiség:"
    '
    'UsrCmb_Szulotetel
    '
    Me.UsrCmb_Szulotetel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.UsrCmb_Szulotetel.Caption = "Szülő tétel kiválasztása:"
    Me.UsrCmb_Szulotetel.FelvitelMegengedett = False
    Me.UsrCmb_Szulotetel.Kotelezo = True
    Me.UsrCmb_Szulotetel.Location = New System.Drawing.Point(16, 128)
    Me.UsrCmb_Szulotetel.ModositasMegengedett = False
    Me.UsrCmb_Szulotetel.Name = "UsrCmb_Szulotetel"
    Me.UsrCmb_Szulotetel.SelectedValue = 0
    Me.UsrCmb_Szulotetel.Size = New System.Drawing.Size(744, 40)
    Me.UsrCmb_Szulotetel.TabIndex = 1
    '
    'ErrorProvider1
    '
    Me.ErrorProvider1.ContainerControl = Me
    '
    'frm_R_BevetelezesKiadas_TetelFelvitelOsszekapcsolasSzerint_Adatlap
    '
    Me.AcceptButton = Me.cmd_Rendben
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.cmd_Megsem
    Me.ClientSize = New System.Drawing.Size(800, 654)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.StatusStrip1)
    Me.Controls.Add(Me.cmd_Megsem)
    Me.Controls.Add(Me.cmd_Rendben)
    Me.Name = "frm_R_BevetelezesKiadas_TetelFelvitelOsszekapcsolasSzerint_Adatlap"
    Me.Text = "frm_R_BevetelezesKiadas_TetelFelvitelOsszekapcsolasSzerint_Adatlap"
    Me.StatusStrip1.ResumeLayout(False)
    Me.StatusStrip1.PerformLayout()
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.grp_MuveletTipusa.ResumeLayout(False)
    Me.grp_MuveletTipusa.PerformLayout()
    CType(Me.nud_Mennyiseg, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Friend WithEvents StatusStrip1 As StatusStrip
  Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
  Friend WithEvents cmd_Megsem As Button
  Friend WithEvents cmd_Rendben As Button
  Friend WithEvents GroupBox1 As GroupBox
  Friend WithEvents UsrCmb_Szulotetel As usr_ComboKeresovel
  Friend WithEvents nud_Mennyiseg As NumericUpDown
  Friend WithEvents lbl_Mennyiseg As Label
  Friend WithEvents lnk_OsszekapcsolasiListaMegtekintese As LinkLabel
  Friend WithEvents ErrorProvider1 As ErrorProvider
  Friend WithEvents ToolTip1 As ToolTip
  Friend WithEvents lbl_LejaratEsLotKivalasztasa As Label
  Friend WithEvents UsrGrd_LejaratEsLotKivalasztasa As usr_datagridview
  Friend WithEvents txt_Mertekegyseg As TextBox
  Friend WithEvents grp_MuveletTipusa As GroupBox
  Friend WithEvents rdo_Osszeallitas As RadioButton
  Friend WithEvents rdo_Szetbontas As RadioButton
End Class
