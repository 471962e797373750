<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_m_CsomagOsszeallitas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_m_CsomagOsszeallitas))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_VarakozoBizonylatokSzama = New System.Windows.Forms.Label()
        Me.cmb_BizonylatSorszam = New System.Windows.Forms.ComboBox()
        Me.Usr_InfoText1 = New most.usr_InfoText()
        Me.pct_BizonylatSorszama = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_BizonylatSorszama = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pct_TetelVonalkod = New System.Windows.Forms.PictureBox()
        Me.txt_TetelVonalkod = New System.Windows.Forms.TextBox()
        Me.lbl_TetelVonalkod = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.lbl_ValasszonKiEgyBizonylatot = New System.Windows.Forms.Label()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pct_BizonylatSorszama, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pct_TetelVonalkod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lbl_VarakozoBizonylatokSzama)
        Me.GroupBox1.Controls.Add(Me.cmb_BizonylatSorszam)
        Me.GroupBox1.Controls.Add(Me.Usr_InfoText1)
        Me.GroupBox1.Controls.Add(Me.pct_BizonylatSorszama)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lbl_BizonylatSorszama)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(968, 100)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Bizonylat kiválasztása"
        '
        'lbl_VarakozoBizonylatokSzama
        '
        Me.lbl_VarakozoBizonylatokSzama.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_VarakozoBizonylatokSzama.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_VarakozoBizonylatokSzama.Location = New System.Drawing.Point(8, 24)
        Me.lbl_VarakozoBizonylatokSzama.Name = "lbl_VarakozoBizonylatokSzama"
        Me.lbl_VarakozoBizonylatokSzama.Size = New System.Drawing.Size(80, 56)
        Me.lbl_VarakozoBizonylatokSzama.TabIndex = 12
        Me.lbl_VarakozoBizonylatokSzama.Text = "99+"
        Me.lbl_VarakozoBizonylatokSzama.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmb_BizonylatSorszam
        '
        Me.cmb_BizonylatSorszam.FormattingEnabled = True
        Me.cmb_BizonylatSorszam.Location = New System.Drawing.Point(104, 40)
        Me.cmb_BizonylatSorszam.Name = "cmb_BizonylatSorszam"
        Me.cmb_BizonylatSorszam.Size = New System.Drawing.Size(256, 21)
        Me.cmb_BizonylatSorszam.TabIndex = 11
        '
        'Usr_InfoText1
        '
        Me.Usr_InfoText1.BackColor = System.Drawing.SystemColors.Info
        Me.Usr_InfoText1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usr_InfoText1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Usr_InfoText1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Usr_InfoText1.Location = New System.Drawing.Point(555, 16)
        Me.Usr_InfoText1.Name = "Usr_InfoText1"
        Me.Usr_InfoText1.Size = New System.Drawing.Size(410, 81)
        Me.Usr_InfoText1.Szoveg = "A csomagolást a bizonylat sorszámának megadásával kell kezdeni. Ezután következnek" & _
    " a tételek. Eldobott félkész csomagolás később nem folytatható."
        Me.Usr_InfoText1.TabIndex = 9
        '
        'pct_BizonylatSorszama
        '
        Me.pct_BizonylatSorszama.Image = CType(resources.GetObject("pct_BizonylatSorszama.Image"), System.Drawing.Image)
        Me.pct_BizonylatSorszama.Location = New System.Drawing.Point(368, 40)
        Me.pct_BizonylatSorszama.Name = "pct_BizonylatSorszama"
        Me.pct_BizonylatSorszama.Size = New System.Drawing.Size(16, 16)
        Me.pct_BizonylatSorszama.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_BizonylatSorszama.TabIndex = 8
        Me.pct_BizonylatSorszama.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(104, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(447, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Csomagolás alapjául szolgáló árajánlat, díjbekésző, szállítólevél vagy számla  te" & _
    "ljes sorszáma."
        '
        'lbl_BizonylatSorszama
        '
        Me.lbl_BizonylatSorszama.AutoSize = True
        Me.lbl_BizonylatSorszama.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_BizonylatSorszama.Location = New System.Drawing.Point(104, 24)
        Me.lbl_BizonylatSorszama.Name = "lbl_BizonylatSorszama"
        Me.lbl_BizonylatSorszama.Size = New System.Drawing.Size(182, 13)
        Me.lbl_BizonylatSorszama.TabIndex = 0
        Me.lbl_BizonylatSorszama.Text = "Bizonylat sorszáma (vonalkód):"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(8, 496)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 31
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
        Me.cmd_Megsem.Location = New System.Drawing.Point(8, 432)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 30
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.pct_TetelVonalkod)
        Me.GroupBox2.Controls.Add(Me.txt_TetelVonalkod)
        Me.GroupBox2.Controls.Add(Me.lbl_TetelVonalkod)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 112)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(968, 72)
        Me.GroupBox2.TabIndex = 32
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tétel beolvasás"
        '
        'pct_TetelVonalkod
        '
        Me.pct_TetelVonalkod.Image = CType(resources.GetObject("pct_TetelVonalkod.Image"), System.Drawing.Image)
        Me.pct_TetelVonalkod.Location = New System.Drawing.Point(280, 40)
        Me.pct_TetelVonalkod.Name = "pct_TetelVonalkod"
        Me.pct_TetelVonalkod.Size = New System.Drawing.Size(16, 16)
        Me.pct_TetelVonalkod.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_TetelVonalkod.TabIndex = 11
        Me.pct_TetelVonalkod.TabStop = False
        '
        'txt_TetelVonalkod
        '
        Me.txt_TetelVonalkod.Location = New System.Drawing.Point(16, 40)
        Me.txt_TetelVonalkod.MaxLength = 50
        Me.txt_TetelVonalkod.Name = "txt_TetelVonalkod"
        Me.txt_TetelVonalkod.Size = New System.Drawing.Size(256, 20)
        Me.txt_TetelVonalkod.TabIndex = 10
        '
        'lbl_TetelVonalkod
        '
        Me.lbl_TetelVonalkod.AutoSize = True
        Me.lbl_TetelVonalkod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_TetelVonalkod.Location = New System.Drawing.Point(16, 24)
        Me.lbl_TetelVonalkod.Name = "lbl_TetelVonalkod"
        Me.lbl_TetelVonalkod.Size = New System.Drawing.Size(96, 13)
        Me.lbl_TetelVonalkod.TabIndex = 9
        Me.lbl_TetelVonalkod.Text = "Tétel vonalkód:"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'tmr_Load
        '
        '
        'lbl_ValasszonKiEgyBizonylatot
        '
        Me.lbl_ValasszonKiEgyBizonylatot.BackColor = System.Drawing.SystemColors.Info
        Me.lbl_ValasszonKiEgyBizonylatot.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lbl_ValasszonKiEgyBizonylatot.Location = New System.Drawing.Point(776, 200)
        Me.lbl_ValasszonKiEgyBizonylatot.Name = "lbl_ValasszonKiEgyBizonylatot"
        Me.lbl_ValasszonKiEgyBizonylatot.Size = New System.Drawing.Size(192, 40)
        Me.lbl_ValasszonKiEgyBizonylatot.TabIndex = 33
        Me.lbl_ValasszonKiEgyBizonylatot.Text = "Kezdéshez ki kell választani egy bizonylatot a bal felső sarokban."
        Me.lbl_ValasszonKiEgyBizonylatot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(8, 192)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(967, 232)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 518)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(981, 22)
        Me.StatusStrip1.TabIndex = 34
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(966, 17)
        Me.ToolStripStatusLabel1.Spring = True
        '
        'frm_m_CsomagOsszeallitas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(981, 540)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lbl_ValasszonKiEgyBizonylatot)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_m_CsomagOsszeallitas"
        Me.Text = "frm_m_CsomagOsszeallitas"
        Me.ToolTip1.SetToolTip(Me, "Hátralévő csomagok száma (elmúlt 30 nap).")
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pct_BizonylatSorszama, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.pct_TetelVonalkod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl_BizonylatSorszama As System.Windows.Forms.Label
    Friend WithEvents pct_BizonylatSorszama As System.Windows.Forms.PictureBox
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents Usr_InfoText1 As most.usr_InfoText
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents pct_TetelVonalkod As System.Windows.Forms.PictureBox
    Friend WithEvents txt_TetelVonalkod As System.Windows.Forms.TextBox
    Friend WithEvents lbl_TetelVonalkod As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents lbl_ValasszonKiEgyBizonylatot As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmb_BizonylatSorszam As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_VarakozoBizonylatokSzama As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
End Class
