<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_F_Cegadatok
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
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lbl_DemoInfo = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmb_KonyvvezetesPenznem = New System.Windows.Forms.ComboBox()
        Me.lblKönyvvezetésPénznem = New System.Windows.Forms.Label()
        Me.chk_PenzforgalmiElszamolas = New System.Windows.Forms.CheckBox()
        Me.chk_AdoszammalRendelkezoMaganszemely = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_CsoportazonositoSzam = New System.Windows.Forms.TextBox()
        Me.lbl_LogoMentese = New System.Windows.Forms.LinkLabel()
        Me.chk_Kisadozo = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_VallalkozasNeve = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnk_EdiKodMiEz = New System.Windows.Forms.LinkLabel()
        Me.txt_Helyseg = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_Irszam = New System.Windows.Forms.TextBox()
        Me.txt_EDIkod = New System.Windows.Forms.TextBox()
        Me.txt_Cim = New System.Windows.Forms.TextBox()
        Me.txt_Fax = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt_Adoszam = New System.Windows.Forms.TextBox()
        Me.txt_Telefon = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_AdoszamKozossegi = New System.Windows.Forms.TextBox()
        Me.txt_Weboldal = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_EVszam = New System.Windows.Forms.TextBox()
        Me.txt_Email = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_CegjegyzekSzama = New System.Windows.Forms.TextBox()
        Me.lnk_NelegyenLogo = New System.Windows.Forms.LinkLabel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lnk_LogoKivalasztasa = New System.Windows.Forms.LinkLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pct_Logo = New System.Windows.Forms.PictureBox()
        Me.txt_Orszag = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.pct_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(274, 794)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 1
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(409, 794)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 2
        Me.cmd_Rendben.Text = "Rendben"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Cégadatok rögzítése")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(521, 762)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lbl_DemoInfo)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(513, 736)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lbl_DemoInfo
        '
        Me.lbl_DemoInfo.AutoSize = True
        Me.lbl_DemoInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_DemoInfo.ForeColor = System.Drawing.Color.Red
        Me.lbl_DemoInfo.Location = New System.Drawing.Point(128, 8)
        Me.lbl_DemoInfo.Name = "lbl_DemoInfo"
        Me.lbl_DemoInfo.Size = New System.Drawing.Size(336, 13)
        Me.lbl_DemoInfo.TabIndex = 29
        Me.lbl_DemoInfo.Text = "Bemutató üzemmódban a cégadatok nem módosííthatóak!"
        Me.lbl_DemoInfo.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(465, 690)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.cmb_KonyvvezetesPenznem)
        Me.Panel1.Controls.Add(Me.lblKönyvvezetésPénznem)
        Me.Panel1.Controls.Add(Me.chk_PenzforgalmiElszamolas)
        Me.Panel1.Controls.Add(Me.chk_AdoszammalRendelkezoMaganszemely)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.txt_CsoportazonositoSzam)
        Me.Panel1.Controls.Add(Me.lbl_LogoMentese)
        Me.Panel1.Controls.Add(Me.chk_Kisadozo)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txt_VallalkozasNeve)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lnk_EdiKodMiEz)
        Me.Panel1.Controls.Add(Me.txt_Helyseg)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txt_Irszam)
        Me.Panel1.Controls.Add(Me.txt_EDIkod)
        Me.Panel1.Controls.Add(Me.txt_Cim)
        Me.Panel1.Controls.Add(Me.txt_Fax)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txt_Adoszam)
        Me.Panel1.Controls.Add(Me.txt_Telefon)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.txt_AdoszamKozossegi)
        Me.Panel1.Controls.Add(Me.txt_Weboldal)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txt_EVszam)
        Me.Panel1.Controls.Add(Me.txt_Email)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txt_CegjegyzekSzama)
        Me.Panel1.Controls.Add(Me.lnk_NelegyenLogo)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.lnk_LogoKivalasztasa)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.pct_Logo)
        Me.Panel1.Controls.Add(Me.txt_Orszag)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(459, 671)
        Me.Panel1.TabIndex = 42
        '
        'cmb_KonyvvezetesPenznem
        '
        Me.cmb_KonyvvezetesPenznem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_KonyvvezetesPenznem.Enabled = False
        Me.cmb_KonyvvezetesPenznem.FormattingEnabled = True
        Me.cmb_KonyvvezetesPenznem.Location = New System.Drawing.Point(184, 336)
        Me.cmb_KonyvvezetesPenznem.MaxLength = 3
        Me.cmb_KonyvvezetesPenznem.Name = "cmb_KonyvvezetesPenznem"
        Me.cmb_KonyvvezetesPenznem.Size = New System.Drawing.Size(224, 21)
        Me.cmb_KonyvvezetesPenznem.TabIndex = 44
        '
        'lblKönyvvezetésPénznem
        '
        Me.lblKönyvvezetésPénznem.AutoSize = True
        Me.lblKönyvvezetésPénznem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKönyvvezetésPénznem.Location = New System.Drawing.Point(16, 336)
        Me.lblKönyvvezetésPénznem.Name = "lblKönyvvezetésPénznem"
        Me.lblKönyvvezetésPénznem.Size = New System.Drawing.Size(146, 13)
        Me.lblKönyvvezetésPénznem.TabIndex = 43
        Me.lblKönyvvezetésPénznem.Text = "Könyvvezetés pénznem (KV):"
        '
        'chk_PenzforgalmiElszamolas
        '
        Me.chk_PenzforgalmiElszamolas.Location = New System.Drawing.Point(184, 312)
        Me.chk_PenzforgalmiElszamolas.Name = "chk_PenzforgalmiElszamolas"
        Me.chk_PenzforgalmiElszamolas.Size = New System.Drawing.Size(224, 18)
        Me.chk_PenzforgalmiElszamolas.TabIndex = 11
        Me.chk_PenzforgalmiElszamolas.Text = "Pénzforgalmi elszámolás"
        Me.ToolTip1.SetToolTip(Me.chk_PenzforgalmiElszamolas, "Különös szabályok szerinti (ÁFA tv. XIII/A. fejezete) adózás alkalmazása esetéb" & _
        "en")
        Me.chk_PenzforgalmiElszamolas.UseVisualStyleBackColor = True
        '
        'chk_AdoszammalRendelkezoMaganszemely
        '
        Me.chk_AdoszammalRendelkezoMaganszemely.Location = New System.Drawing.Point(184, 288)
        Me.chk_AdoszammalRendelkezoMaganszemely.Name = "chk_AdoszammalRendelkezoMaganszemely"
        Me.chk_AdoszammalRendelkezoMaganszemely.Size = New System.Drawing.Size(224, 18)
        Me.chk_AdoszammalRendelkezoMaganszemely.TabIndex = 10
        Me.chk_AdoszammalRendelkezoMaganszemely.Text = "Adószámmal rendelkező magánszemély"
        Me.ToolTip1.SetToolTip(Me.chk_AdoszammalRendelkezoMaganszemely, "A számvitelről szóló 2000. évi C. törvény, Áfa tv. 165. § (1) bekezdés a) pontja" & _
        " szerint.")
        Me.chk_AdoszammalRendelkezoMaganszemely.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 360)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 13)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "Csoportazonosító szám:"
        '
        'txt_CsoportazonositoSzam
        '
        Me.txt_CsoportazonositoSzam.Location = New System.Drawing.Point(184, 360)
        Me.txt_CsoportazonositoSzam.MaxLength = 20
        Me.txt_CsoportazonositoSzam.Name = "txt_CsoportazonositoSzam"
        Me.txt_CsoportazonositoSzam.Size = New System.Drawing.Size(224, 20)
        Me.txt_CsoportazonositoSzam.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txt_CsoportazonositoSzam, "Csoportos adóalany részére csoportazonosító szám.")
        '
        'lbl_LogoMentese
        '
        Me.lbl_LogoMentese.AutoSize = True
        Me.lbl_LogoMentese.Location = New System.Drawing.Point(312, 504)
        Me.lbl_LogoMentese.Name = "lbl_LogoMentese"
        Me.lbl_LogoMentese.Size = New System.Drawing.Size(70, 13)
        Me.lbl_LogoMentese.TabIndex = 40
        Me.lbl_LogoMentese.TabStop = True
        Me.lbl_LogoMentese.Text = "Mentés fájlba"
        Me.ToolTip1.SetToolTip(Me.lbl_LogoMentese, "Aktuális logó elmentése fájlba.")
        '
        'chk_Kisadozo
        '
        Me.chk_Kisadozo.Location = New System.Drawing.Point(184, 264)
        Me.chk_Kisadozo.Name = "chk_Kisadozo"
        Me.chk_Kisadozo.Size = New System.Drawing.Size(224, 18)
        Me.chk_Kisadozo.TabIndex = 9
        Me.chk_Kisadozo.Text = "Kisadózó"
        Me.chk_Kisadozo.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Vállalkozás neve:"
        '
        'txt_VallalkozasNeve
        '
        Me.txt_VallalkozasNeve.Location = New System.Drawing.Point(183, 16)
        Me.txt_VallalkozasNeve.Name = "txt_VallalkozasNeve"
        Me.txt_VallalkozasNeve.Size = New System.Drawing.Size(224, 20)
        Me.txt_VallalkozasNeve.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Helység és ir.szám:"
        '
        'lnk_EdiKodMiEz
        '
        Me.lnk_EdiKodMiEz.AutoSize = True
        Me.lnk_EdiKodMiEz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnk_EdiKodMiEz.Location = New System.Drawing.Point(63, 88)
        Me.lnk_EdiKodMiEz.Name = "lnk_EdiKodMiEz"
        Me.lnk_EdiKodMiEz.Size = New System.Drawing.Size(38, 13)
        Me.lnk_EdiKodMiEz.TabIndex = 39
        Me.lnk_EdiKodMiEz.TabStop = True
        Me.lnk_EdiKodMiEz.Text = "Mi ez?"
        Me.ToolTip1.SetToolTip(Me.lnk_EdiKodMiEz, "További információ az EDI kóddal kapcsolatban a weben.")
        '
        'txt_Helyseg
        '
        Me.txt_Helyseg.Location = New System.Drawing.Point(183, 152)
        Me.txt_Helyseg.Name = "txt_Helyseg"
        Me.txt_Helyseg.Size = New System.Drawing.Size(136, 20)
        Me.txt_Helyseg.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 88)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 13)
        Me.Label11.TabIndex = 38
        Me.Label11.Text = "EDI kód:"
        '
        'txt_Irszam
        '
        Me.txt_Irszam.Location = New System.Drawing.Point(343, 152)
        Me.txt_Irszam.Name = "txt_Irszam"
        Me.txt_Irszam.Size = New System.Drawing.Size(64, 20)
        Me.txt_Irszam.TabIndex = 5
        '
        'txt_EDIkod
        '
        Me.txt_EDIkod.Location = New System.Drawing.Point(183, 88)
        Me.txt_EDIkod.MaxLength = 50
        Me.txt_EDIkod.Name = "txt_EDIkod"
        Me.txt_EDIkod.Size = New System.Drawing.Size(224, 20)
        Me.txt_EDIkod.TabIndex = 3
        '
        'txt_Cim
        '
        Me.txt_Cim.Location = New System.Drawing.Point(183, 176)
        Me.txt_Cim.Name = "txt_Cim"
        Me.txt_Cim.Size = New System.Drawing.Size(224, 20)
        Me.txt_Cim.TabIndex = 6
        '
        'txt_Fax
        '
        Me.txt_Fax.Location = New System.Drawing.Point(183, 472)
        Me.txt_Fax.MaxLength = 250
        Me.txt_Fax.Name = "txt_Fax"
        Me.txt_Fax.Size = New System.Drawing.Size(224, 20)
        Me.txt_Fax.TabIndex = 36
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Cím:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(15, 472)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(30, 13)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "FAX:"
        '
        'txt_Adoszam
        '
        Me.txt_Adoszam.Location = New System.Drawing.Point(183, 40)
        Me.txt_Adoszam.MaxLength = 20
        Me.txt_Adoszam.Name = "txt_Adoszam"
        Me.txt_Adoszam.Size = New System.Drawing.Size(224, 20)
        Me.txt_Adoszam.TabIndex = 1
        '
        'txt_Telefon
        '
        Me.txt_Telefon.Location = New System.Drawing.Point(183, 448)
        Me.txt_Telefon.MaxLength = 250
        Me.txt_Telefon.Name = "txt_Telefon"
        Me.txt_Telefon.Size = New System.Drawing.Size(224, 20)
        Me.txt_Telefon.TabIndex = 34
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(15, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Adószám:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(15, 448)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 13)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "Telefon:"
        '
        'txt_AdoszamKozossegi
        '
        Me.txt_AdoszamKozossegi.Location = New System.Drawing.Point(183, 64)
        Me.txt_AdoszamKozossegi.Name = "txt_AdoszamKozossegi"
        Me.txt_AdoszamKozossegi.Size = New System.Drawing.Size(224, 20)
        Me.txt_AdoszamKozossegi.TabIndex = 2
        '
        'txt_Weboldal
        '
        Me.txt_Weboldal.Location = New System.Drawing.Point(183, 424)
        Me.txt_Weboldal.MaxLength = 250
        Me.txt_Weboldal.Name = "txt_Weboldal"
        Me.txt_Weboldal.Size = New System.Drawing.Size(224, 20)
        Me.txt_Weboldal.TabIndex = 32
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(127, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Közösségi adószám (EU):"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(15, 424)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 13)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Weboldal:"
        '
        'txt_EVszam
        '
        Me.txt_EVszam.Location = New System.Drawing.Point(183, 208)
        Me.txt_EVszam.Name = "txt_EVszam"
        Me.txt_EVszam.Size = New System.Drawing.Size(224, 20)
        Me.txt_EVszam.TabIndex = 7
        '
        'txt_Email
        '
        Me.txt_Email.Location = New System.Drawing.Point(183, 400)
        Me.txt_Email.MaxLength = 250
        Me.txt_Email.Name = "txt_Email"
        Me.txt_Email.Size = New System.Drawing.Size(224, 20)
        Me.txt_Email.TabIndex = 30
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 208)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(121, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "EV nyilvántartási száma:"
        Me.ToolTip1.SetToolTip(Me.Label7, "Egyéni vállalkozás nyilvántartási száma, amelynek feltüntetése minden bizomylato" & _
        "n kötelező.")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 400)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Email:"
        '
        'txt_CegjegyzekSzama
        '
        Me.txt_CegjegyzekSzama.Location = New System.Drawing.Point(183, 232)
        Me.txt_CegjegyzekSzama.Name = "txt_CegjegyzekSzama"
        Me.txt_CegjegyzekSzama.Size = New System.Drawing.Size(224, 20)
        Me.txt_CegjegyzekSzama.TabIndex = 8
        '
        'lnk_NelegyenLogo
        '
        Me.lnk_NelegyenLogo.AutoSize = True
        Me.lnk_NelegyenLogo.Location = New System.Drawing.Point(226, 504)
        Me.lnk_NelegyenLogo.Name = "lnk_NelegyenLogo"
        Me.lnk_NelegyenLogo.Size = New System.Drawing.Size(78, 13)
        Me.lnk_NelegyenLogo.TabIndex = 28
        Me.lnk_NelegyenLogo.TabStop = True
        Me.lnk_NelegyenLogo.Text = "Ne legyen logó"
        Me.ToolTip1.SetToolTip(Me.lnk_NelegyenLogo, "Logó kikapcsolása.")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(15, 232)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Cégjegyzék száma:"
        '
        'lnk_LogoKivalasztasa
        '
        Me.lnk_LogoKivalasztasa.AutoSize = True
        Me.lnk_LogoKivalasztasa.Location = New System.Drawing.Point(130, 504)
        Me.lnk_LogoKivalasztasa.Name = "lnk_LogoKivalasztasa"
        Me.lnk_LogoKivalasztasa.Size = New System.Drawing.Size(84, 13)
        Me.lnk_LogoKivalasztasa.TabIndex = 26
        Me.lnk_LogoKivalasztasa.TabStop = True
        Me.lnk_LogoKivalasztasa.Text = "Fájl kiválasztása"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(16, 632)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(395, 32)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Az itt megadott adatok alapján kerülnek a számlák kiállításra. A banki adatok meg" & _
        "adása a Törzsadatok / Pénznemek menüpontban lehetséges. "
        '
        'pct_Logo
        '
        Me.pct_Logo.BackColor = System.Drawing.SystemColors.Control
        Me.pct_Logo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pct_Logo.Location = New System.Drawing.Point(18, 520)
        Me.pct_Logo.Name = "pct_Logo"
        Me.pct_Logo.Size = New System.Drawing.Size(392, 96)
        Me.pct_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pct_Logo.TabIndex = 25
        Me.pct_Logo.TabStop = False
        '
        'txt_Orszag
        '
        Me.txt_Orszag.Location = New System.Drawing.Point(183, 128)
        Me.txt_Orszag.Name = "txt_Orszag"
        Me.txt_Orszag.Size = New System.Drawing.Size(224, 20)
        Me.txt_Orszag.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 504)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(111, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Logó a bizonylatokon:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Székhely ország:"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'frm_F_Cegadatok
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(550, 858)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_F_Cegadatok"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_F_Cegadatok"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pct_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_VallalkozasNeve As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_Irszam As System.Windows.Forms.TextBox
    Friend WithEvents txt_Helyseg As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_Cim As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_CegjegyzekSzama As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_EVszam As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_AdoszamKozossegi As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_Adoszam As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_Orszag As System.Windows.Forms.TextBox
    Friend WithEvents lnk_NelegyenLogo As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk_LogoKivalasztasa As System.Windows.Forms.LinkLabel
    Friend WithEvents pct_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents lbl_DemoInfo As System.Windows.Forms.Label
    Friend WithEvents txt_Weboldal As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_Email As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_Fax As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txt_Telefon As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lnk_EdiKodMiEz As System.Windows.Forms.LinkLabel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_EDIkod As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chk_Kisadozo As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_LogoMentese As System.Windows.Forms.LinkLabel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_CsoportazonositoSzam As System.Windows.Forms.TextBox
    Friend WithEvents chk_AdoszammalRendelkezoMaganszemely As System.Windows.Forms.CheckBox
    Friend WithEvents chk_PenzforgalmiElszamolas As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_KonyvvezetesPenznem As ComboBox
    Friend WithEvents lblKönyvvezetésPénznem As Label
End Class
