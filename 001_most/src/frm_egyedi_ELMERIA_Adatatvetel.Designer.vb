<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_egyedi_ELMERIA_Adatatvetel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_egyedi_ELMERIA_Adatatvetel))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lbl_Tomb = New System.Windows.Forms.Label()
        Me.cmb_BizonylatTomb = New System.Windows.Forms.ComboBox()
        Me.chk_ElolegSzamla = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_hiv_szam = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa = New System.Windows.Forms.CheckBox()
        Me.cmd_RNY_SQL_Jelszo = New System.Windows.Forms.Button()
        Me.lnk_BeallitasokRogzitese = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_RNY_SQL_Adatbazis = New System.Windows.Forms.TextBox()
        Me.txt_RNY_SQL_Jelszo = New System.Windows.Forms.TextBox()
        Me.txt_RNY_SQL_Felhasznalo = New System.Windows.Forms.TextBox()
        Me.txt_RNY_SQL_Server = New System.Windows.Forms.TextBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_CsakMegnez = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmb_BizonylatTipus = New System.Windows.Forms.ComboBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(768, 336)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmb_BizonylatTipus)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.lbl_Tomb)
        Me.TabPage1.Controls.Add(Me.cmb_BizonylatTomb)
        Me.TabPage1.Controls.Add(Me.chk_ElolegSzamla)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txt_hiv_szam)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(760, 310)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Adatátvétel"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lbl_Tomb
        '
        Me.lbl_Tomb.AutoSize = True
        Me.lbl_Tomb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Tomb.Location = New System.Drawing.Point(24, 160)
        Me.lbl_Tomb.Name = "lbl_Tomb"
        Me.lbl_Tomb.Size = New System.Drawing.Size(93, 13)
        Me.lbl_Tomb.TabIndex = 40
        Me.lbl_Tomb.Text = "Bizonylat tömb:"
        '
        'cmb_BizonylatTomb
        '
        Me.cmb_BizonylatTomb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_BizonylatTomb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_BizonylatTomb.FormattingEnabled = True
        Me.cmb_BizonylatTomb.Location = New System.Drawing.Point(24, 176)
        Me.cmb_BizonylatTomb.Name = "cmb_BizonylatTomb"
        Me.cmb_BizonylatTomb.Size = New System.Drawing.Size(712, 21)
        Me.cmb_BizonylatTomb.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.cmb_BizonylatTomb, "Az adatok ilyen típusú bizonylatra kerüljenek.")
        '
        'chk_ElolegSzamla
        '
        Me.chk_ElolegSzamla.AutoSize = True
        Me.chk_ElolegSzamla.Location = New System.Drawing.Point(24, 80)
        Me.chk_ElolegSzamla.Name = "chk_ElolegSzamla"
        Me.chk_ElolegSzamla.Size = New System.Drawing.Size(90, 17)
        Me.chk_ElolegSzamla.TabIndex = 2
        Me.chk_ElolegSzamla.Text = "Előleg számla"
        Me.chk_ElolegSzamla.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Hivatkozási szám:"
        '
        'txt_hiv_szam
        '
        Me.txt_hiv_szam.Location = New System.Drawing.Point(24, 40)
        Me.txt_hiv_szam.MaxLength = 50
        Me.txt_hiv_szam.Name = "txt_hiv_szam"
        Me.txt_hiv_szam.Size = New System.Drawing.Size(232, 20)
        Me.txt_hiv_szam.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa)
        Me.TabPage2.Controls.Add(Me.cmd_RNY_SQL_Jelszo)
        Me.TabPage2.Controls.Add(Me.lnk_BeallitasokRogzitese)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.txt_RNY_SQL_Adatbazis)
        Me.TabPage2.Controls.Add(Me.txt_RNY_SQL_Jelszo)
        Me.TabPage2.Controls.Add(Me.txt_RNY_SQL_Felhasznalo)
        Me.TabPage2.Controls.Add(Me.txt_RNY_SQL_Server)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(760, 310)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Beállítás"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa
        '
        Me.chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa.AutoSize = True
        Me.chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa.Location = New System.Drawing.Point(24, 240)
        Me.chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa.Name = "chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa"
        Me.chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa.Size = New System.Drawing.Size(357, 17)
        Me.chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa.TabIndex = 27
        Me.chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa.Text = "MOST oldalon már létező ügyfél adatait ne frissítse a kapott adatokkal"
        Me.chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa.UseVisualStyleBackColor = True
        '
        'cmd_RNY_SQL_Jelszo
        '
        Me.cmd_RNY_SQL_Jelszo.FlatAppearance.BorderSize = 0
        Me.cmd_RNY_SQL_Jelszo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_RNY_SQL_Jelszo.Image = CType(resources.GetObject("cmd_RNY_SQL_Jelszo.Image"), System.Drawing.Image)
        Me.cmd_RNY_SQL_Jelszo.Location = New System.Drawing.Point(352, 136)
        Me.cmd_RNY_SQL_Jelszo.Name = "cmd_RNY_SQL_Jelszo"
        Me.cmd_RNY_SQL_Jelszo.Size = New System.Drawing.Size(20, 20)
        Me.cmd_RNY_SQL_Jelszo.TabIndex = 26
        Me.cmd_RNY_SQL_Jelszo.UseVisualStyleBackColor = True
        '
        'lnk_BeallitasokRogzitese
        '
        Me.lnk_BeallitasokRogzitese.AutoSize = True
        Me.lnk_BeallitasokRogzitese.Location = New System.Drawing.Point(24, 280)
        Me.lnk_BeallitasokRogzitese.Name = "lnk_BeallitasokRogzitese"
        Me.lnk_BeallitasokRogzitese.Size = New System.Drawing.Size(107, 13)
        Me.lnk_BeallitasokRogzitese.TabIndex = 8
        Me.lnk_BeallitasokRogzitese.TabStop = True
        Me.lnk_BeallitasokRogzitese.Text = "Beállítások rögzítése"
        Me.ToolTip1.SetToolTip(Me.lnk_BeallitasokRogzitese, "Új beállítások rögzítése.")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "SQL adatbázis neve:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "SQL felhasználó jelszava:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "SQL felhasználó neve:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "SQL szerver neve, IP címe:"
        '
        'txt_RNY_SQL_Adatbazis
        '
        Me.txt_RNY_SQL_Adatbazis.Location = New System.Drawing.Point(24, 184)
        Me.txt_RNY_SQL_Adatbazis.Name = "txt_RNY_SQL_Adatbazis"
        Me.txt_RNY_SQL_Adatbazis.Size = New System.Drawing.Size(320, 20)
        Me.txt_RNY_SQL_Adatbazis.TabIndex = 3
        '
        'txt_RNY_SQL_Jelszo
        '
        Me.txt_RNY_SQL_Jelszo.Location = New System.Drawing.Point(24, 136)
        Me.txt_RNY_SQL_Jelszo.Name = "txt_RNY_SQL_Jelszo"
        Me.txt_RNY_SQL_Jelszo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_RNY_SQL_Jelszo.Size = New System.Drawing.Size(320, 20)
        Me.txt_RNY_SQL_Jelszo.TabIndex = 2
        '
        'txt_RNY_SQL_Felhasznalo
        '
        Me.txt_RNY_SQL_Felhasznalo.Location = New System.Drawing.Point(24, 88)
        Me.txt_RNY_SQL_Felhasznalo.Name = "txt_RNY_SQL_Felhasznalo"
        Me.txt_RNY_SQL_Felhasznalo.Size = New System.Drawing.Size(320, 20)
        Me.txt_RNY_SQL_Felhasznalo.TabIndex = 1
        '
        'txt_RNY_SQL_Server
        '
        Me.txt_RNY_SQL_Server.Location = New System.Drawing.Point(24, 40)
        Me.txt_RNY_SQL_Server.Name = "txt_RNY_SQL_Server"
        Me.txt_RNY_SQL_Server.Size = New System.Drawing.Size(320, 20)
        Me.txt_RNY_SQL_Server.TabIndex = 0
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(512, 368)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 51
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(648, 368)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 52
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "Beolvas"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(785, 17)
        Me.ToolStripStatusLabel1.Spring = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 428)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(800, 22)
        Me.StatusStrip1.TabIndex = 53
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Timer1
        '
        '
        'cmd_CsakMegnez
        '
        Me.cmd_CsakMegnez.Image = CType(resources.GetObject("cmd_CsakMegnez.Image"), System.Drawing.Image)
        Me.cmd_CsakMegnez.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_CsakMegnez.Location = New System.Drawing.Point(16, 368)
        Me.cmd_CsakMegnez.Name = "cmd_CsakMegnez"
        Me.cmd_CsakMegnez.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_CsakMegnez.Size = New System.Drawing.Size(128, 48)
        Me.cmd_CsakMegnez.TabIndex = 54
        Me.cmd_CsakMegnez.Text = "Csak megnéz"
        Me.cmd_CsakMegnez.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_CsakMegnez, "Az átvett adatokat csak megmutatja, nem történik bizonylat kiállítás.")
        Me.cmd_CsakMegnez.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(24, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 13)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "Bizonylat típus:"
        '
        'cmb_BizonylatTipus
        '
        Me.cmb_BizonylatTipus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_BizonylatTipus.FormattingEnabled = True
        Me.cmb_BizonylatTipus.Location = New System.Drawing.Point(24, 128)
        Me.cmb_BizonylatTipus.Name = "cmb_BizonylatTipus"
        Me.cmb_BizonylatTipus.Size = New System.Drawing.Size(712, 21)
        Me.cmb_BizonylatTipus.TabIndex = 42
        '
        'frm_egyedi_ELMERIA_Adatatvetel
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.cmd_CsakMegnez)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frm_egyedi_ELMERIA_Adatatvetel"
        Me.Text = "frm_egyedi_ELMERIA_Adatatvetel"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_hiv_szam As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents chk_ElolegSzamla As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_RNY_SQL_Adatbazis As System.Windows.Forms.TextBox
    Friend WithEvents txt_RNY_SQL_Jelszo As System.Windows.Forms.TextBox
    Friend WithEvents txt_RNY_SQL_Felhasznalo As System.Windows.Forms.TextBox
    Friend WithEvents txt_RNY_SQL_Server As System.Windows.Forms.TextBox
    Friend WithEvents lnk_BeallitasokRogzitese As System.Windows.Forms.LinkLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cmd_RNY_SQL_Jelszo As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lbl_Tomb As System.Windows.Forms.Label
    Friend WithEvents cmb_BizonylatTomb As System.Windows.Forms.ComboBox
    Friend WithEvents chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_CsakMegnez As System.Windows.Forms.Button
    Friend WithEvents cmb_BizonylatTipus As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
