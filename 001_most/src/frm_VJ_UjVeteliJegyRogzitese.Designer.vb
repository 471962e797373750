<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_VJ_UjVeteliJegyRogzitese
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_VJ_UjVeteliJegyRogzitese))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_FizetesiMod = New System.Windows.Forms.Label()
        Me.cmb_FizetesiMod = New System.Windows.Forms.ComboBox()
        Me.Usr_ArfolyamBeviteliMezo1 = New most.usr_ArfolyamBeviteliMezo()
        Me.lbl_Penznem = New System.Windows.Forms.Label()
        Me.txt_Penznem = New System.Windows.Forms.TextBox()
        Me.cmb_VeteliJegyTomb = New System.Windows.Forms.ComboBox()
        Me.lbl_VeteliJegyTomb = New System.Windows.Forms.Label()
        Me.UsrCmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.cmd_Modositas = New System.Windows.Forms.Button()
        Me.cmd_Felvitel = New System.Windows.Forms.Button()
        Me.lbl_Felvitel = New System.Windows.Forms.Label()
        Me.lbl_Modositas = New System.Windows.Forms.Label()
        Me.cmd_Torles = New System.Windows.Forms.Button()
        Me.lbl_Torles = New System.Windows.Forms.Label()
        Me.cmd_Rogzit = New System.Windows.Forms.Button()
        Me.cmd_Elonezet = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Eldob = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tp_Tetelek = New System.Windows.Forms.TabPage()
        Me.tp_Fejlec = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_BizonylatZaroSzoveg = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tp_Tetelek.SuspendLayout()
        Me.tp_Fejlec.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lbl_FizetesiMod)
        Me.GroupBox1.Controls.Add(Me.cmb_FizetesiMod)
        Me.GroupBox1.Controls.Add(Me.Usr_ArfolyamBeviteliMezo1)
        Me.GroupBox1.Controls.Add(Me.lbl_Penznem)
        Me.GroupBox1.Controls.Add(Me.txt_Penznem)
        Me.GroupBox1.Controls.Add(Me.cmb_VeteliJegyTomb)
        Me.GroupBox1.Controls.Add(Me.lbl_VeteliJegyTomb)
        Me.GroupBox1.Controls.Add(Me.UsrCmb_Ugyfel)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1320, 88)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'lbl_FizetesiMod
        '
        Me.lbl_FizetesiMod.AutoSize = True
        Me.lbl_FizetesiMod.Location = New System.Drawing.Point(1072, 24)
        Me.lbl_FizetesiMod.Name = "lbl_FizetesiMod"
        Me.lbl_FizetesiMod.Size = New System.Drawing.Size(68, 13)
        Me.lbl_FizetesiMod.TabIndex = 7
        Me.lbl_FizetesiMod.Text = "Fizetési mód:"
        '
        'cmb_FizetesiMod
        '
        Me.cmb_FizetesiMod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_FizetesiMod.FormattingEnabled = True
        Me.cmb_FizetesiMod.Location = New System.Drawing.Point(1072, 40)
        Me.cmb_FizetesiMod.Name = "cmb_FizetesiMod"
        Me.cmb_FizetesiMod.Size = New System.Drawing.Size(136, 21)
        Me.cmb_FizetesiMod.TabIndex = 6
        '
        'Usr_ArfolyamBeviteliMezo1
        '
        Me.Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamOda = 1.0R
        Me.Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamVissza = 1.0R
        Me.Usr_ArfolyamBeviteliMezo1.Location = New System.Drawing.Point(896, 24)
        Me.Usr_ArfolyamBeviteliMezo1.Name = "Usr_ArfolyamBeviteliMezo1"
        Me.Usr_ArfolyamBeviteliMezo1.Size = New System.Drawing.Size(168, 48)
        Me.Usr_ArfolyamBeviteliMezo1.TabIndex = 5
        '
        'lbl_Penznem
        '
        Me.lbl_Penznem.AutoSize = True
        Me.lbl_Penznem.Location = New System.Drawing.Point(304, 24)
        Me.lbl_Penznem.Name = "lbl_Penznem"
        Me.lbl_Penznem.Size = New System.Drawing.Size(54, 13)
        Me.lbl_Penznem.TabIndex = 4
        Me.lbl_Penznem.Text = "Pénznem:"
        '
        'txt_Penznem
        '
        Me.txt_Penznem.Location = New System.Drawing.Point(304, 40)
        Me.txt_Penznem.Name = "txt_Penznem"
        Me.txt_Penznem.ReadOnly = True
        Me.txt_Penznem.Size = New System.Drawing.Size(56, 20)
        Me.txt_Penznem.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txt_Penznem, "Vételijegy tömb beállított pénzneme.")
        '
        'cmb_VeteliJegyTomb
        '
        Me.cmb_VeteliJegyTomb.FormattingEnabled = True
        Me.cmb_VeteliJegyTomb.Location = New System.Drawing.Point(16, 40)
        Me.cmb_VeteliJegyTomb.Name = "cmb_VeteliJegyTomb"
        Me.cmb_VeteliJegyTomb.Size = New System.Drawing.Size(280, 21)
        Me.cmb_VeteliJegyTomb.TabIndex = 2
        '
        'lbl_VeteliJegyTomb
        '
        Me.lbl_VeteliJegyTomb.AutoSize = True
        Me.lbl_VeteliJegyTomb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_VeteliJegyTomb.Location = New System.Drawing.Point(16, 24)
        Me.lbl_VeteliJegyTomb.Name = "lbl_VeteliJegyTomb"
        Me.lbl_VeteliJegyTomb.Size = New System.Drawing.Size(101, 13)
        Me.lbl_VeteliJegyTomb.TabIndex = 1
        Me.lbl_VeteliJegyTomb.Text = "Vételi jegy tömb:"
        '
        'UsrCmb_Ugyfel
        '
        Me.UsrCmb_Ugyfel.Caption = "Kiválaszt:"
        Me.UsrCmb_Ugyfel.FelvitelMegengedett = False
        Me.UsrCmb_Ugyfel.Kotelezo = True
        Me.UsrCmb_Ugyfel.Location = New System.Drawing.Point(376, 24)
        Me.UsrCmb_Ugyfel.ModositasMegengedett = False
        Me.UsrCmb_Ugyfel.Name = "UsrCmb_Ugyfel"
        Me.UsrCmb_Ugyfel.SelectedValue = 0
        Me.UsrCmb_Ugyfel.Size = New System.Drawing.Size(504, 56)
        Me.UsrCmb_Ugyfel.TabIndex = 0
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_datagridview1.Location = New System.Drawing.Point(3, 3)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1306, 360)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'cmd_Modositas
        '
        Me.cmd_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Modositas.Image = CType(resources.GetObject("cmd_Modositas.Image"), System.Drawing.Image)
        Me.cmd_Modositas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Modositas.Location = New System.Drawing.Point(112, 504)
        Me.cmd_Modositas.Name = "cmd_Modositas"
        Me.cmd_Modositas.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Modositas.TabIndex = 26
        Me.cmd_Modositas.Tag = "lbl_Modositas"
        Me.cmd_Modositas.Text = "Módosítás"
        Me.cmd_Modositas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Modositas.UseVisualStyleBackColor = True
        '
        'cmd_Felvitel
        '
        Me.cmd_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Felvitel.Image = CType(resources.GetObject("cmd_Felvitel.Image"), System.Drawing.Image)
        Me.cmd_Felvitel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Felvitel.Location = New System.Drawing.Point(8, 504)
        Me.cmd_Felvitel.Name = "cmd_Felvitel"
        Me.cmd_Felvitel.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Felvitel.TabIndex = 24
        Me.cmd_Felvitel.Tag = "lbl_Felvitel"
        Me.cmd_Felvitel.Text = "Felvitel"
        Me.cmd_Felvitel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Felvitel.UseVisualStyleBackColor = True
        '
        'lbl_Felvitel
        '
        Me.lbl_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Felvitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Felvitel.ForeColor = System.Drawing.Color.Green
        Me.lbl_Felvitel.Location = New System.Drawing.Point(16, 570)
        Me.lbl_Felvitel.Name = "lbl_Felvitel"
        Me.lbl_Felvitel.Size = New System.Drawing.Size(88, 16)
        Me.lbl_Felvitel.TabIndex = 28
        Me.lbl_Felvitel.Text = "INS"
        Me.lbl_Felvitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Modositas
        '
        Me.lbl_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Modositas.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Modositas.ForeColor = System.Drawing.Color.Green
        Me.lbl_Modositas.Location = New System.Drawing.Point(112, 570)
        Me.lbl_Modositas.Name = "lbl_Modositas"
        Me.lbl_Modositas.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Modositas.TabIndex = 25
        Me.lbl_Modositas.Text = "ENTER"
        Me.lbl_Modositas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Torles
        '
        Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torles.Image = CType(resources.GetObject("cmd_Torles.Image"), System.Drawing.Image)
        Me.cmd_Torles.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Torles.Location = New System.Drawing.Point(216, 504)
        Me.cmd_Torles.Name = "cmd_Torles"
        Me.cmd_Torles.Size = New System.Drawing.Size(96, 66)
        Me.cmd_Torles.TabIndex = 29
        Me.cmd_Torles.Tag = "lbl_Torles"
        Me.cmd_Torles.Text = "Törlés"
        Me.cmd_Torles.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Torles, "Kijelölt sor törlése")
        Me.cmd_Torles.UseVisualStyleBackColor = True
        '
        'lbl_Torles
        '
        Me.lbl_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Torles.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Torles.ForeColor = System.Drawing.Color.Green
        Me.lbl_Torles.Location = New System.Drawing.Point(216, 570)
        Me.lbl_Torles.Name = "lbl_Torles"
        Me.lbl_Torles.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Torles.TabIndex = 27
        Me.lbl_Torles.Text = "DEL"
        Me.lbl_Torles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Rogzit
        '
        Me.cmd_Rogzit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rogzit.Image = CType(resources.GetObject("cmd_Rogzit.Image"), System.Drawing.Image)
        Me.cmd_Rogzit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Rogzit.Location = New System.Drawing.Point(1232, 504)
        Me.cmd_Rogzit.Name = "cmd_Rogzit"
        Me.cmd_Rogzit.Size = New System.Drawing.Size(96, 66)
        Me.cmd_Rogzit.TabIndex = 30
        Me.cmd_Rogzit.Tag = ""
        Me.cmd_Rogzit.Text = "Rögzítés"
        Me.cmd_Rogzit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Rogzit, "Bevételi jegy rögzítése.")
        Me.cmd_Rogzit.UseVisualStyleBackColor = True
        '
        'cmd_Elonezet
        '
        Me.cmd_Elonezet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Elonezet.Image = CType(resources.GetObject("cmd_Elonezet.Image"), System.Drawing.Image)
        Me.cmd_Elonezet.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Elonezet.Location = New System.Drawing.Point(1128, 504)
        Me.cmd_Elonezet.Name = "cmd_Elonezet"
        Me.cmd_Elonezet.Size = New System.Drawing.Size(96, 66)
        Me.cmd_Elonezet.TabIndex = 31
        Me.cmd_Elonezet.Tag = ""
        Me.cmd_Elonezet.Text = "Előnézet"
        Me.cmd_Elonezet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Elonezet.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cmd_Eldob
        '
        Me.cmd_Eldob.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Eldob.Image = CType(resources.GetObject("cmd_Eldob.Image"), System.Drawing.Image)
        Me.cmd_Eldob.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Eldob.Location = New System.Drawing.Point(1008, 504)
        Me.cmd_Eldob.Name = "cmd_Eldob"
        Me.cmd_Eldob.Size = New System.Drawing.Size(96, 66)
        Me.cmd_Eldob.TabIndex = 33
        Me.cmd_Eldob.Tag = ""
        Me.cmd_Eldob.Text = "Eldob"
        Me.cmd_Eldob.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Eldob, "A teljes rögzítés alatt álló bizonylat eldobása.")
        Me.cmd_Eldob.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tp_Tetelek)
        Me.TabControl1.Controls.Add(Me.tp_Fejlec)
        Me.TabControl1.Location = New System.Drawing.Point(8, 104)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1320, 392)
        Me.TabControl1.TabIndex = 32
        '
        'tp_Tetelek
        '
        Me.tp_Tetelek.Controls.Add(Me.Usr_datagridview1)
        Me.tp_Tetelek.Location = New System.Drawing.Point(4, 22)
        Me.tp_Tetelek.Name = "tp_Tetelek"
        Me.tp_Tetelek.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Tetelek.Size = New System.Drawing.Size(1312, 366)
        Me.tp_Tetelek.TabIndex = 0
        Me.tp_Tetelek.Text = "Tételek"
        Me.tp_Tetelek.UseVisualStyleBackColor = True
        '
        'tp_Fejlec
        '
        Me.tp_Fejlec.Controls.Add(Me.Label1)
        Me.tp_Fejlec.Controls.Add(Me.txt_BizonylatZaroSzoveg)
        Me.tp_Fejlec.Location = New System.Drawing.Point(4, 22)
        Me.tp_Fejlec.Name = "tp_Fejlec"
        Me.tp_Fejlec.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Fejlec.Size = New System.Drawing.Size(1312, 366)
        Me.tp_Fejlec.TabIndex = 1
        Me.tp_Fejlec.Text = "Bizonylatzáró szöveg"
        Me.tp_Fejlec.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Bizonylatzáró szöveg:"
        '
        'txt_BizonylatZaroSzoveg
        '
        Me.txt_BizonylatZaroSzoveg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_BizonylatZaroSzoveg.Location = New System.Drawing.Point(16, 32)
        Me.txt_BizonylatZaroSzoveg.Multiline = True
        Me.txt_BizonylatZaroSzoveg.Name = "txt_BizonylatZaroSzoveg"
        Me.txt_BizonylatZaroSzoveg.Size = New System.Drawing.Size(1200, 120)
        Me.txt_BizonylatZaroSzoveg.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.Location = New System.Drawing.Point(1112, 504)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(8, 64)
        Me.Panel1.TabIndex = 34
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'frm_VJ_UjVeteliJegyRogzitese
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1336, 596)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmd_Eldob)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_Elonezet)
        Me.Controls.Add(Me.cmd_Rogzit)
        Me.Controls.Add(Me.cmd_Modositas)
        Me.Controls.Add(Me.cmd_Felvitel)
        Me.Controls.Add(Me.lbl_Felvitel)
        Me.Controls.Add(Me.lbl_Modositas)
        Me.Controls.Add(Me.cmd_Torles)
        Me.Controls.Add(Me.lbl_Torles)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_VJ_UjVeteliJegyRogzitese"
        Me.Text = "frm_VJ_UjVeteliJegyRogzitese"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tp_Tetelek.ResumeLayout(False)
        Me.tp_Fejlec.ResumeLayout(False)
        Me.tp_Fejlec.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents UsrCmb_Ugyfel As usr_ComboKeresovel
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents cmd_Modositas As System.Windows.Forms.Button
    Friend WithEvents cmd_Felvitel As System.Windows.Forms.Button
    Friend WithEvents lbl_Felvitel As System.Windows.Forms.Label
    Friend WithEvents lbl_Modositas As System.Windows.Forms.Label
    Friend WithEvents cmd_Torles As System.Windows.Forms.Button
    Friend WithEvents lbl_Torles As System.Windows.Forms.Label
    Friend WithEvents cmd_Rogzit As System.Windows.Forms.Button
    Friend WithEvents cmd_Elonezet As System.Windows.Forms.Button
    Friend WithEvents cmb_VeteliJegyTomb As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_VeteliJegyTomb As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tp_Tetelek As System.Windows.Forms.TabPage
    Friend WithEvents tp_Fejlec As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_BizonylatZaroSzoveg As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_Eldob As System.Windows.Forms.Button
    Friend WithEvents Usr_ArfolyamBeviteliMezo1 As most.usr_ArfolyamBeviteliMezo
    Friend WithEvents lbl_Penznem As System.Windows.Forms.Label
    Friend WithEvents txt_Penznem As System.Windows.Forms.TextBox
    Friend WithEvents lbl_FizetesiMod As System.Windows.Forms.Label
    Friend WithEvents cmb_FizetesiMod As System.Windows.Forms.ComboBox
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
End Class
