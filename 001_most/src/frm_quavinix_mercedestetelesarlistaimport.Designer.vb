<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_quavinix_mercedestetelesarlistaimport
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
        Me.grp_Forras = New System.Windows.Forms.GroupBox()
        Me.rdo_Ftp = New System.Windows.Forms.RadioButton()
        Me.rdo_Fajl = New System.Windows.Forms.RadioButton()
        Me.txt_Fajl = New System.Windows.Forms.TextBox()
        Me.cmd_Tallozas = New System.Windows.Forms.Button()
        Me.grp_Ftp = New System.Windows.Forms.GroupBox()
        Me.lbl_FtpSzerver = New System.Windows.Forms.Label()
        Me.txt_FtpSzerver = New System.Windows.Forms.TextBox()
        Me.lbl_FtpFelhasznalo = New System.Windows.Forms.Label()
        Me.txt_FtpFelhasznalo = New System.Windows.Forms.TextBox()
        Me.lbl_FtpJelszo = New System.Windows.Forms.Label()
        Me.txt_FtpJelszo = New System.Windows.Forms.TextBox()
        Me.chk_KeresesBelepeskor = New System.Windows.Forms.CheckBox()
        Me.chk_FtpTorles = New System.Windows.Forms.CheckBox()
        Me.lbl_CikkszamMezo = New System.Windows.Forms.Label()
        Me.cmb_CikkszamMezo = New System.Windows.Forms.ComboBox()
        Me.lbl_ArMezo = New System.Windows.Forms.Label()
        Me.cmb_ArMezo = New System.Windows.Forms.ComboBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_Forras.SuspendLayout()
        Me.grp_Ftp.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grp_Forras
        '
        Me.grp_Forras.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Forras.Controls.Add(Me.rdo_Ftp)
        Me.grp_Forras.Controls.Add(Me.rdo_Fajl)
        Me.grp_Forras.Controls.Add(Me.txt_Fajl)
        Me.grp_Forras.Controls.Add(Me.cmd_Tallozas)
        Me.grp_Forras.Location = New System.Drawing.Point(12, 12)
        Me.grp_Forras.Name = "grp_Forras"
        Me.grp_Forras.Size = New System.Drawing.Size(596, 75)
        Me.grp_Forras.TabIndex = 0
        Me.grp_Forras.Text = "Árlista forrása"
        Me.grp_Forras.TabStop = False
        '
        'rdo_Ftp
        '
        Me.rdo_Ftp.AutoSize = True
        Me.rdo_Ftp.Location = New System.Drawing.Point(15, 20)
        Me.rdo_Ftp.Name = "rdo_Ftp"
        Me.rdo_Ftp.Size = New System.Drawing.Size(300, 17)
        Me.rdo_Ftp.TabIndex = 0
        Me.rdo_Ftp.Text = "Letöltés a Mercedes XPART FTP szerverről"
        Me.ToolTip1.SetToolTip(Me.rdo_Ftp, "A szerver download mappájában várakozó Xpart_pricelist_MB*.xml fájlok letöltése és beolvasása.")
        Me.rdo_Ftp.UseVisualStyleBackColor = True
        '
        'rdo_Fajl
        '
        Me.rdo_Fajl.AutoSize = True
        Me.rdo_Fajl.Location = New System.Drawing.Point(15, 45)
        Me.rdo_Fajl.Name = "rdo_Fajl"
        Me.rdo_Fajl.Size = New System.Drawing.Size(90, 17)
        Me.rdo_Fajl.TabIndex = 1
        Me.rdo_Fajl.Text = "Helyi fájl:"
        Me.rdo_Fajl.UseVisualStyleBackColor = True
        '
        'txt_Fajl
        '
        Me.txt_Fajl.Location = New System.Drawing.Point(110, 43)
        Me.txt_Fajl.Name = "txt_Fajl"
        Me.txt_Fajl.Size = New System.Drawing.Size(420, 20)
        Me.txt_Fajl.TabIndex = 2
        '
        'cmd_Tallozas
        '
        Me.cmd_Tallozas.Location = New System.Drawing.Point(540, 41)
        Me.cmd_Tallozas.Name = "cmd_Tallozas"
        Me.cmd_Tallozas.Size = New System.Drawing.Size(40, 24)
        Me.cmd_Tallozas.TabIndex = 3
        Me.cmd_Tallozas.Text = "..."
        Me.cmd_Tallozas.UseVisualStyleBackColor = True
        '
        'grp_Ftp
        '
        Me.grp_Ftp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Ftp.Controls.Add(Me.lbl_FtpSzerver)
        Me.grp_Ftp.Controls.Add(Me.txt_FtpSzerver)
        Me.grp_Ftp.Controls.Add(Me.lbl_FtpFelhasznalo)
        Me.grp_Ftp.Controls.Add(Me.txt_FtpFelhasznalo)
        Me.grp_Ftp.Controls.Add(Me.lbl_FtpJelszo)
        Me.grp_Ftp.Controls.Add(Me.txt_FtpJelszo)
        Me.grp_Ftp.Controls.Add(Me.chk_KeresesBelepeskor)
        Me.grp_Ftp.Controls.Add(Me.chk_FtpTorles)
        Me.grp_Ftp.Location = New System.Drawing.Point(12, 95)
        Me.grp_Ftp.Name = "grp_Ftp"
        Me.grp_Ftp.Size = New System.Drawing.Size(596, 130)
        Me.grp_Ftp.TabIndex = 1
        Me.grp_Ftp.Text = "XPART FTP kapcsolat"
        Me.grp_Ftp.TabStop = False
        '
        'lbl_FtpSzerver
        '
        Me.lbl_FtpSzerver.AutoSize = True
        Me.lbl_FtpSzerver.Location = New System.Drawing.Point(15, 25)
        Me.lbl_FtpSzerver.Name = "lbl_FtpSzerver"
        Me.lbl_FtpSzerver.Size = New System.Drawing.Size(100, 13)
        Me.lbl_FtpSzerver.TabIndex = 0
        Me.lbl_FtpSzerver.Text = "Szerver:"
        '
        'txt_FtpSzerver
        '
        Me.txt_FtpSzerver.Location = New System.Drawing.Point(130, 22)
        Me.txt_FtpSzerver.Name = "txt_FtpSzerver"
        Me.txt_FtpSzerver.Size = New System.Drawing.Size(300, 20)
        Me.txt_FtpSzerver.TabIndex = 1
        '
        'lbl_FtpFelhasznalo
        '
        Me.lbl_FtpFelhasznalo.AutoSize = True
        Me.lbl_FtpFelhasznalo.Location = New System.Drawing.Point(15, 51)
        Me.lbl_FtpFelhasznalo.Name = "lbl_FtpFelhasznalo"
        Me.lbl_FtpFelhasznalo.Size = New System.Drawing.Size(100, 13)
        Me.lbl_FtpFelhasznalo.TabIndex = 2
        Me.lbl_FtpFelhasznalo.Text = "Felhasználó:"
        '
        'txt_FtpFelhasznalo
        '
        Me.txt_FtpFelhasznalo.Location = New System.Drawing.Point(130, 48)
        Me.txt_FtpFelhasznalo.Name = "txt_FtpFelhasznalo"
        Me.txt_FtpFelhasznalo.Size = New System.Drawing.Size(200, 20)
        Me.txt_FtpFelhasznalo.TabIndex = 3
        '
        'lbl_FtpJelszo
        '
        Me.lbl_FtpJelszo.AutoSize = True
        Me.lbl_FtpJelszo.Location = New System.Drawing.Point(15, 77)
        Me.lbl_FtpJelszo.Name = "lbl_FtpJelszo"
        Me.lbl_FtpJelszo.Size = New System.Drawing.Size(100, 13)
        Me.lbl_FtpJelszo.TabIndex = 4
        Me.lbl_FtpJelszo.Text = "Jelszó:"
        '
        'txt_FtpJelszo
        '
        Me.txt_FtpJelszo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_FtpJelszo.Location = New System.Drawing.Point(130, 74)
        Me.txt_FtpJelszo.Name = "txt_FtpJelszo"
        Me.txt_FtpJelszo.Size = New System.Drawing.Size(200, 20)
        Me.txt_FtpJelszo.TabIndex = 5
        '
        'chk_KeresesBelepeskor
        '
        Me.chk_KeresesBelepeskor.AutoSize = True
        Me.chk_KeresesBelepeskor.Location = New System.Drawing.Point(350, 50)
        Me.chk_KeresesBelepeskor.Name = "chk_KeresesBelepeskor"
        Me.chk_KeresesBelepeskor.Size = New System.Drawing.Size(230, 17)
        Me.chk_KeresesBelepeskor.TabIndex = 6
        Me.chk_KeresesBelepeskor.Text = "Új árlista keresése belépéskor"
        Me.chk_KeresesBelepeskor.UseVisualStyleBackColor = True
        '
        'chk_FtpTorles
        '
        Me.chk_FtpTorles.AutoSize = True
        Me.chk_FtpTorles.Checked = True
        Me.chk_FtpTorles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_FtpTorles.Location = New System.Drawing.Point(15, 102)
        Me.chk_FtpTorles.Name = "chk_FtpTorles"
        Me.chk_FtpTorles.Size = New System.Drawing.Size(300, 17)
        Me.chk_FtpTorles.TabIndex = 7
        Me.chk_FtpTorles.Text = "A beolvasott fájl törlése a szerverről"
        Me.chk_FtpTorles.UseVisualStyleBackColor = True
        '
        'lbl_CikkszamMezo
        '
        Me.lbl_CikkszamMezo.AutoSize = True
        Me.lbl_CikkszamMezo.Location = New System.Drawing.Point(12, 243)
        Me.lbl_CikkszamMezo.Name = "lbl_CikkszamMezo"
        Me.lbl_CikkszamMezo.Size = New System.Drawing.Size(100, 13)
        Me.lbl_CikkszamMezo.TabIndex = 2
        Me.lbl_CikkszamMezo.Text = "Cikkszám mező:"
        '
        'cmb_CikkszamMezo
        '
        Me.cmb_CikkszamMezo.Location = New System.Drawing.Point(142, 240)
        Me.cmb_CikkszamMezo.Name = "cmb_CikkszamMezo"
        Me.cmb_CikkszamMezo.Size = New System.Drawing.Size(150, 21)
        Me.cmb_CikkszamMezo.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmb_CikkszamMezo, "Az árlista rekordjának az a mezője, amely a cikkszámot tartalmazza (XPART: CP1).")
        '
        'lbl_ArMezo
        '
        Me.lbl_ArMezo.AutoSize = True
        Me.lbl_ArMezo.Location = New System.Drawing.Point(12, 272)
        Me.lbl_ArMezo.Name = "lbl_ArMezo"
        Me.lbl_ArMezo.Size = New System.Drawing.Size(100, 13)
        Me.lbl_ArMezo.TabIndex = 4
        Me.lbl_ArMezo.Text = "Listaár mező:"
        '
        'cmb_ArMezo
        '
        Me.cmb_ArMezo.Location = New System.Drawing.Point(142, 269)
        Me.cmb_ArMezo.Name = "cmb_ArMezo"
        Me.cmb_ArMezo.Size = New System.Drawing.Size(150, 21)
        Me.cmb_ArMezo.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmb_ArMezo, "Az árlista rekordjának az a mezője, amely a hivatalos listaárat tartalmazza. Helyi fájl választásakor a mezők listája a fájlból töltődik.")
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(338, 340)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 6
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(479, 340)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 7
        Me.cmd_Rendben.Text = "Beolvasás"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_quavinix_mercedestetelesarlistaimport
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(620, 400)
        Me.Controls.Add(Me.grp_Forras)
        Me.Controls.Add(Me.grp_Ftp)
        Me.Controls.Add(Me.lbl_CikkszamMezo)
        Me.Controls.Add(Me.cmb_CikkszamMezo)
        Me.Controls.Add(Me.lbl_ArMezo)
        Me.Controls.Add(Me.cmb_ArMezo)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Name = "frm_quavinix_mercedestetelesarlistaimport"
        Me.Text = "frm_quavinix_mercedestetelesarlistaimport"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Forras.ResumeLayout(False)
        Me.grp_Forras.PerformLayout()
        Me.grp_Ftp.ResumeLayout(False)
        Me.grp_Ftp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grp_Forras As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Ftp As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Fajl As System.Windows.Forms.RadioButton
    Friend WithEvents txt_Fajl As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Tallozas As System.Windows.Forms.Button
    Friend WithEvents grp_Ftp As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_FtpSzerver As System.Windows.Forms.Label
    Friend WithEvents txt_FtpSzerver As System.Windows.Forms.TextBox
    Friend WithEvents lbl_FtpFelhasznalo As System.Windows.Forms.Label
    Friend WithEvents txt_FtpFelhasznalo As System.Windows.Forms.TextBox
    Friend WithEvents lbl_FtpJelszo As System.Windows.Forms.Label
    Friend WithEvents txt_FtpJelszo As System.Windows.Forms.TextBox
    Friend WithEvents chk_KeresesBelepeskor As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FtpTorles As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_CikkszamMezo As System.Windows.Forms.Label
    Friend WithEvents cmb_CikkszamMezo As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_ArMezo As System.Windows.Forms.Label
    Friend WithEvents cmb_ArMezo As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
