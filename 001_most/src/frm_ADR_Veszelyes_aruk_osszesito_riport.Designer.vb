<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ADR_Veszelyes_aruk_osszesito_riport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ADR_Veszelyes_aruk_osszesito_riport))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_Szamla = New System.Windows.Forms.CheckBox()
        Me.chk_SzallitoLevel = New System.Windows.Forms.CheckBox()
        Me.cmd_ADR_riportra_feltesz = New System.Windows.Forms.Button()
        Me.cmb_Bizonylatok = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chk_Ugyfelek = New System.Windows.Forms.CheckedListBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_BizonylatElonezet = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmd_BizonylatNyomtatása = New System.Windows.Forms.Button()
        Me.cmd_Megjegyzes = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.grp_Gyorsinfo = New System.Windows.Forms.GroupBox()
        Me.txt_AdrSzorzoOsszertek = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Gyorsinfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chk_Szamla)
        Me.GroupBox1.Controls.Add(Me.chk_SzallitoLevel)
        Me.GroupBox1.Controls.Add(Me.cmd_ADR_riportra_feltesz)
        Me.GroupBox1.Controls.Add(Me.cmb_Bizonylatok)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.chk_Ugyfelek)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Usr_DatumTolIg1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1039, 176)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Forrás bizonylatok szűrése"
        '
        'chk_Szamla
        '
        Me.chk_Szamla.AutoSize = True
        Me.chk_Szamla.Location = New System.Drawing.Point(16, 144)
        Me.chk_Szamla.Name = "chk_Szamla"
        Me.chk_Szamla.Size = New System.Drawing.Size(60, 17)
        Me.chk_Szamla.TabIndex = 14
        Me.chk_Szamla.Text = "Számla"
        Me.chk_Szamla.UseVisualStyleBackColor = True
        '
        'chk_SzallitoLevel
        '
        Me.chk_SzallitoLevel.AutoSize = True
        Me.chk_SzallitoLevel.Location = New System.Drawing.Point(16, 128)
        Me.chk_SzallitoLevel.Name = "chk_SzallitoLevel"
        Me.chk_SzallitoLevel.Size = New System.Drawing.Size(83, 17)
        Me.chk_SzallitoLevel.TabIndex = 13
        Me.chk_SzallitoLevel.Text = "Szállítólevél"
        Me.chk_SzallitoLevel.UseVisualStyleBackColor = True
        '
        'cmd_ADR_riportra_feltesz
        '
        Me.cmd_ADR_riportra_feltesz.Location = New System.Drawing.Point(872, 40)
        Me.cmd_ADR_riportra_feltesz.Name = "cmd_ADR_riportra_feltesz"
        Me.cmd_ADR_riportra_feltesz.Size = New System.Drawing.Size(88, 24)
        Me.cmd_ADR_riportra_feltesz.TabIndex = 12
        Me.cmd_ADR_riportra_feltesz.Text = "ADR riportra"
        Me.cmd_ADR_riportra_feltesz.UseVisualStyleBackColor = True
        '
        'cmb_Bizonylatok
        '
        Me.cmb_Bizonylatok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Bizonylatok.FormattingEnabled = True
        Me.cmb_Bizonylatok.Location = New System.Drawing.Point(680, 40)
        Me.cmb_Bizonylatok.Name = "cmb_Bizonylatok"
        Me.cmb_Bizonylatok.Size = New System.Drawing.Size(176, 21)
        Me.cmb_Bizonylatok.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(680, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Bizonylatok:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Időszak:"
        '
        'chk_Ugyfelek
        '
        Me.chk_Ugyfelek.FormattingEnabled = True
        Me.chk_Ugyfelek.Location = New System.Drawing.Point(256, 40)
        Me.chk_Ugyfelek.Name = "chk_Ugyfelek"
        Me.chk_Ugyfelek.Size = New System.Drawing.Size(408, 124)
        Me.chk_Ugyfelek.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.chk_Ugyfelek, "Időszak alatt adott bizonylattípussal rendelkező ügyfelek.")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(256, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Ügyfelek:"
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(16, 40)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(216, 56)
        Me.Usr_DatumTolIg1.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.Usr_DatumTolIg1, "Időszak kiválasztása melynek bizonylatait figyelembe kell venni.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Bizonylatok:"
        '
        'cmd_BizonylatElonezet
        '
        Me.cmd_BizonylatElonezet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_BizonylatElonezet.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_BizonylatElonezet.Image = CType(resources.GetObject("cmd_BizonylatElonezet.Image"), System.Drawing.Image)
        Me.cmd_BizonylatElonezet.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_BizonylatElonezet.Location = New System.Drawing.Point(864, 360)
        Me.cmd_BizonylatElonezet.Name = "cmd_BizonylatElonezet"
        Me.cmd_BizonylatElonezet.Size = New System.Drawing.Size(96, 64)
        Me.cmd_BizonylatElonezet.TabIndex = 46
        Me.cmd_BizonylatElonezet.Tag = "Label2"
        Me.cmd_BizonylatElonezet.Text = "&Előnézet"
        Me.cmd_BizonylatElonezet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_BizonylatElonezet, "Bizonylat megtekintése rögzítés nélkül.")
        Me.cmd_BizonylatElonezet.UseVisualStyleBackColor = True
        Me.cmd_BizonylatElonezet.UseWaitCursor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(16, 360)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 64)
        Me.Button1.TabIndex = 44
        Me.Button1.Tag = "Label3"
        Me.Button1.Text = "Mégsem"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button1, "Félkész bizonylat eldobása.")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmd_BizonylatNyomtatása
        '
        Me.cmd_BizonylatNyomtatása.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_BizonylatNyomtatása.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_BizonylatNyomtatása.Image = CType(resources.GetObject("cmd_BizonylatNyomtatása.Image"), System.Drawing.Image)
        Me.cmd_BizonylatNyomtatása.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_BizonylatNyomtatása.Location = New System.Drawing.Point(968, 361)
        Me.cmd_BizonylatNyomtatása.Name = "cmd_BizonylatNyomtatása"
        Me.cmd_BizonylatNyomtatása.Size = New System.Drawing.Size(96, 64)
        Me.cmd_BizonylatNyomtatása.TabIndex = 42
        Me.cmd_BizonylatNyomtatása.Tag = "Label8"
        Me.cmd_BizonylatNyomtatása.Text = "&Rögzítés"
        Me.cmd_BizonylatNyomtatása.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_BizonylatNyomtatása, "ADR bizonylat rögzítése és nyomtatása.")
        Me.cmd_BizonylatNyomtatása.UseVisualStyleBackColor = True
        Me.cmd_BizonylatNyomtatása.UseWaitCursor = True
        '
        'cmd_Megjegyzes
        '
        Me.cmd_Megjegyzes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megjegyzes.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megjegyzes.Image = CType(resources.GetObject("cmd_Megjegyzes.Image"), System.Drawing.Image)
        Me.cmd_Megjegyzes.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megjegyzes.Location = New System.Drawing.Point(760, 360)
        Me.cmd_Megjegyzes.Name = "cmd_Megjegyzes"
        Me.cmd_Megjegyzes.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megjegyzes.TabIndex = 49
        Me.cmd_Megjegyzes.Tag = "Label2"
        Me.cmd_Megjegyzes.Text = "Megjegyzés"
        Me.cmd_Megjegyzes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Megjegyzes, "Tételsorhoz nyomtatandó megjegyzés.")
        Me.cmd_Megjegyzes.UseVisualStyleBackColor = True
        Me.cmd_Megjegyzes.UseWaitCursor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(862, 425)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "ALT+E"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.UseWaitCursor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(16, 424)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "CTRL+F4"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.UseWaitCursor = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(966, 426)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 16)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "ALT+R"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label8.UseWaitCursor = True
        '
        'grp_Gyorsinfo
        '
        Me.grp_Gyorsinfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Gyorsinfo.Controls.Add(Me.txt_AdrSzorzoOsszertek)
        Me.grp_Gyorsinfo.Controls.Add(Me.Label4)
        Me.grp_Gyorsinfo.Location = New System.Drawing.Point(128, 360)
        Me.grp_Gyorsinfo.Name = "grp_Gyorsinfo"
        Me.grp_Gyorsinfo.Size = New System.Drawing.Size(616, 80)
        Me.grp_Gyorsinfo.TabIndex = 48
        Me.grp_Gyorsinfo.TabStop = False
        Me.grp_Gyorsinfo.Text = "Gyorsinfó"
        '
        'txt_AdrSzorzoOsszertek
        '
        Me.txt_AdrSzorzoOsszertek.Location = New System.Drawing.Point(24, 40)
        Me.txt_AdrSzorzoOsszertek.Name = "txt_AdrSzorzoOsszertek"
        Me.txt_AdrSzorzoOsszertek.ReadOnly = True
        Me.txt_AdrSzorzoOsszertek.Size = New System.Drawing.Size(136, 20)
        Me.txt_AdrSzorzoOsszertek.TabIndex = 1
        Me.txt_AdrSzorzoOsszertek.TabStop = False
        Me.txt_AdrSzorzoOsszertek.Text = "0"
        Me.txt_AdrSzorzoOsszertek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "ADR szorzó összérték:"
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(16, 200)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1040, 144)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = True
        '
        'frm_ADR_Veszelyes_aruk_osszesito_riport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1071, 450)
        Me.Controls.Add(Me.cmd_Megjegyzes)
        Me.Controls.Add(Me.grp_Gyorsinfo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmd_BizonylatElonezet)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmd_BizonylatNyomtatása)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Name = "frm_ADR_Veszelyes_aruk_osszesito_riport"
        Me.Text = "frm_ADR_Veszelyes_aruk_osszesito_riport"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Gyorsinfo.ResumeLayout(False)
        Me.grp_Gyorsinfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents Usr_DatumTolIg1 As usr_DatumTolIg
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmd_ADR_riportra_feltesz As System.Windows.Forms.Button
    Friend WithEvents cmb_Bizonylatok As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chk_Ugyfelek As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grp_Gyorsinfo As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmd_BizonylatElonezet As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmd_BizonylatNyomtatása As System.Windows.Forms.Button
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents chk_Szamla As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SzallitoLevel As System.Windows.Forms.CheckBox
    Friend WithEvents txt_AdrSzorzoOsszertek As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megjegyzes As System.Windows.Forms.Button
End Class
