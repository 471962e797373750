<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_M_UjBizonylatRogzitese_Adatgyujtorol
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_M_UjBizonylatRogzitese_Adatgyujtorol))
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_Felvesz = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmd_SorokTorlese = New System.Windows.Forms.Button()
        Me.cmd_beazonositas = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmb_Gyujto = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_Raktar = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lnk_Beallitas = New System.Windows.Forms.LinkLabel()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.usrcmb_Tetel = New most.usr_ComboKeresovel()
        Me.lnk_BeolvasasFilebol = New System.Windows.Forms.LinkLabel()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(16, 504)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 55
        Me.cmd_Megsem.Tag = "Label1"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(17, 569)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "CTRL+F4"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Felvesz
        '
        Me.cmd_Felvesz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Felvesz.Image = CType(resources.GetObject("cmd_Felvesz.Image"), System.Drawing.Image)
        Me.cmd_Felvesz.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Felvesz.Location = New System.Drawing.Point(1040, 512)
        Me.cmd_Felvesz.Name = "cmd_Felvesz"
        Me.cmd_Felvesz.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Felvesz.TabIndex = 56
        Me.cmd_Felvesz.Text = "Feltesz"
        Me.cmd_Felvesz.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Felvesz, "Kijelölt tételek feltétele a bizonylatra.")
        Me.cmd_Felvesz.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(120, 504)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 64)
        Me.Button1.TabIndex = 58
        Me.Button1.Text = "Kiolvasás"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button1, "Adatok beolvasása adatgyűjtőről.")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmd_SorokTorlese
        '
        Me.cmd_SorokTorlese.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_SorokTorlese.Image = CType(resources.GetObject("cmd_SorokTorlese.Image"), System.Drawing.Image)
        Me.cmd_SorokTorlese.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_SorokTorlese.Location = New System.Drawing.Point(240, 504)
        Me.cmd_SorokTorlese.Name = "cmd_SorokTorlese"
        Me.cmd_SorokTorlese.Size = New System.Drawing.Size(96, 64)
        Me.cmd_SorokTorlese.TabIndex = 61
        Me.cmd_SorokTorlese.Text = "Törlés"
        Me.cmd_SorokTorlese.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_SorokTorlese, "Kijelölt sorok törlése.")
        Me.cmd_SorokTorlese.UseVisualStyleBackColor = True
        '
        'cmd_beazonositas
        '
        Me.cmd_beazonositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_beazonositas.Image = CType(resources.GetObject("cmd_beazonositas.Image"), System.Drawing.Image)
        Me.cmd_beazonositas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_beazonositas.Location = New System.Drawing.Point(392, 24)
        Me.cmd_beazonositas.Name = "cmd_beazonositas"
        Me.cmd_beazonositas.Size = New System.Drawing.Size(88, 40)
        Me.cmd_beazonositas.TabIndex = 62
        Me.cmd_beazonositas.Text = "Rögzít"
        Me.cmd_beazonositas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_beazonositas, "Tételsor vonalkód alapján tételhez csatolása.")
        Me.cmd_beazonositas.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmb_Gyujto)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1126, 88)
        Me.GroupBox1.TabIndex = 57
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'cmb_Gyujto
        '
        Me.cmb_Gyujto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Gyujto.FormattingEnabled = True
        Me.cmb_Gyujto.Location = New System.Drawing.Point(24, 48)
        Me.cmb_Gyujto.Name = "cmb_Gyujto"
        Me.cmb_Gyujto.Size = New System.Drawing.Size(168, 21)
        Me.cmb_Gyujto.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Gyűjtő:"
        '
        'cmb_Raktar
        '
        Me.cmb_Raktar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Raktar.FormattingEnabled = True
        Me.cmb_Raktar.Location = New System.Drawing.Point(856, 528)
        Me.cmb_Raktar.Name = "cmb_Raktar"
        Me.cmb_Raktar.Size = New System.Drawing.Size(168, 21)
        Me.cmb_Raktar.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(856, 512)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Cél raktár:"
        '
        'lnk_Beallitas
        '
        Me.lnk_Beallitas.Location = New System.Drawing.Point(120, 568)
        Me.lnk_Beallitas.Name = "lnk_Beallitas"
        Me.lnk_Beallitas.Size = New System.Drawing.Size(56, 16)
        Me.lnk_Beallitas.TabIndex = 59
        Me.lnk_Beallitas.TabStop = True
        Me.lnk_Beallitas.Text = "Beállítás"
        Me.lnk_Beallitas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(16, 120)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1118, 368)
        Me.Usr_datagridview1.TabIndex = 0
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Location = New System.Drawing.Point(224, 504)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(8, 64)
        Me.Panel1.TabIndex = 60
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.usrcmb_Tetel)
        Me.GroupBox2.Controls.Add(Me.cmd_beazonositas)
        Me.GroupBox2.Location = New System.Drawing.Point(344, 504)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(496, 80)
        Me.GroupBox2.TabIndex = 63
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Beazonosítás"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Enabled = False
        Me.Label3.Location = New System.Drawing.Point(16, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(403, 13)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "Ismeretlen vagy hibás tétel esetén váklassza ki a megfelelő tételt majd Rögzít gom" & _
            "b."
        '
        'usrcmb_Tetel
        '
        Me.usrcmb_Tetel.Caption = "Kiválaszt:"
        Me.usrcmb_Tetel.FelvitelMegengedett = True
        Me.usrcmb_Tetel.Kotelezo = False
        Me.usrcmb_Tetel.Location = New System.Drawing.Point(16, 24)
        Me.usrcmb_Tetel.ModositasMegengedett = False
        Me.usrcmb_Tetel.Name = "usrcmb_Tetel"
        Me.usrcmb_Tetel.SelectedValue = 0
        Me.usrcmb_Tetel.Size = New System.Drawing.Size(352, 56)
        Me.usrcmb_Tetel.TabIndex = 63
        '
        'lnk_BeolvasasFilebol
        '
        Me.lnk_BeolvasasFilebol.Location = New System.Drawing.Point(176, 568)
        Me.lnk_BeolvasasFilebol.Name = "lnk_BeolvasasFilebol"
        Me.lnk_BeolvasasFilebol.Size = New System.Drawing.Size(96, 16)
        Me.lnk_BeolvasasFilebol.TabIndex = 64
        Me.lnk_BeolvasasFilebol.TabStop = True
        Me.lnk_BeolvasasFilebol.Text = "Beolvasás fájlból"
        Me.lnk_BeolvasasFilebol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frm_M_UjBizonylatRogzitese_Adatgyujtorol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1147, 594)
        Me.Controls.Add(Me.cmb_Raktar)
        Me.Controls.Add(Me.lnk_BeolvasasFilebol)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmd_SorokTorlese)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lnk_Beallitas)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmd_Felvesz)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Name = "frm_M_UjBizonylatRogzitese_Adatgyujtorol"
        Me.Text = "frm_M_UjBizonylatRogzitese_Adatgyujtorol"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmd_Felvesz As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lnk_Beallitas As System.Windows.Forms.LinkLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents cmb_Gyujto As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents usrcmb_Tetel As usr_ComboKeresovel
    Friend WithEvents cmd_beazonositas As Button
    Friend WithEvents cmd_SorokTorlese As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmb_Raktar As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents lnk_BeolvasasFilebol As LinkLabel
End Class
