<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_futar_csomag_adatlap_beallitas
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl_FutarSzolgaltatoNeve = New System.Windows.Forms.Label()
        Me.chk_TesztUzemmod = New System.Windows.Forms.CheckBox()
        Me.lbl_Felhasznalonev = New System.Windows.Forms.Label()
        Me.txt_KliensAzonosito = New System.Windows.Forms.TextBox()
        Me.txt_Felhasznalonev = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_Jelszo = New System.Windows.Forms.Label()
        Me.lnk_Kapcsolattesztelese = New System.Windows.Forms.LinkLabel()
        Me.txt_Jelszo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lnk_TesztBelepesiAdatokFejlesztesben = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(672, 337)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Elérési adatok"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.lbl_FutarSzolgaltatoNeve)
        Me.Panel1.Controls.Add(Me.chk_TesztUzemmod)
        Me.Panel1.Controls.Add(Me.lbl_Felhasznalonev)
        Me.Panel1.Controls.Add(Me.txt_KliensAzonosito)
        Me.Panel1.Controls.Add(Me.txt_Felhasznalonev)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lbl_Jelszo)
        Me.Panel1.Controls.Add(Me.lnk_Kapcsolattesztelese)
        Me.Panel1.Controls.Add(Me.txt_Jelszo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(666, 318)
        Me.Panel1.TabIndex = 9
        '
        'lbl_FutarSzolgaltatoNeve
        '
        Me.lbl_FutarSzolgaltatoNeve.AutoSize = True
        Me.lbl_FutarSzolgaltatoNeve.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_FutarSzolgaltatoNeve.Location = New System.Drawing.Point(16, 16)
        Me.lbl_FutarSzolgaltatoNeve.Name = "lbl_FutarSzolgaltatoNeve"
        Me.lbl_FutarSzolgaltatoNeve.Size = New System.Drawing.Size(183, 16)
        Me.lbl_FutarSzolgaltatoNeve.TabIndex = 0
        Me.lbl_FutarSzolgaltatoNeve.Text = "lbl_FutarSzolgaltatoNeve"
        '
        'chk_TesztUzemmod
        '
        Me.chk_TesztUzemmod.AutoSize = True
        Me.chk_TesztUzemmod.Location = New System.Drawing.Point(16, 232)
        Me.chk_TesztUzemmod.Name = "chk_TesztUzemmod"
        Me.chk_TesztUzemmod.Size = New System.Drawing.Size(100, 17)
        Me.chk_TesztUzemmod.TabIndex = 8
        Me.chk_TesztUzemmod.Text = "Teszt üzemmód"
        Me.ToolTip1.SetToolTip(Me.chk_TesztUzemmod, "Ha van tesztkörnyezethez tartozó bejelentkezési lehetőség, akkor lehetőség van te" &
        "szteléshez.")
        Me.chk_TesztUzemmod.UseVisualStyleBackColor = True
        '
        'lbl_Felhasznalonev
        '
        Me.lbl_Felhasznalonev.AutoSize = True
        Me.lbl_Felhasznalonev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Felhasznalonev.Location = New System.Drawing.Point(16, 112)
        Me.lbl_Felhasznalonev.Name = "lbl_Felhasznalonev"
        Me.lbl_Felhasznalonev.Size = New System.Drawing.Size(103, 13)
        Me.lbl_Felhasznalonev.TabIndex = 1
        Me.lbl_Felhasznalonev.Text = "Felhasználó név:"
        '
        'txt_KliensAzonosito
        '
        Me.txt_KliensAzonosito.Location = New System.Drawing.Point(16, 80)
        Me.txt_KliensAzonosito.MaxLength = 50
        Me.txt_KliensAzonosito.Name = "txt_KliensAzonosito"
        Me.txt_KliensAzonosito.Size = New System.Drawing.Size(328, 20)
        Me.txt_KliensAzonosito.TabIndex = 7
        '
        'txt_Felhasznalonev
        '
        Me.txt_Felhasznalonev.Location = New System.Drawing.Point(16, 128)
        Me.txt_Felhasznalonev.MaxLength = 50
        Me.txt_Felhasznalonev.Name = "txt_Felhasznalonev"
        Me.txt_Felhasznalonev.Size = New System.Drawing.Size(328, 20)
        Me.txt_Felhasznalonev.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Kliens azonosító:"
        '
        'lbl_Jelszo
        '
        Me.lbl_Jelszo.AutoSize = True
        Me.lbl_Jelszo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Jelszo.Location = New System.Drawing.Point(16, 160)
        Me.lbl_Jelszo.Name = "lbl_Jelszo"
        Me.lbl_Jelszo.Size = New System.Drawing.Size(46, 13)
        Me.lbl_Jelszo.TabIndex = 3
        Me.lbl_Jelszo.Text = "Jelszó:"
        '
        'lnk_Kapcsolattesztelese
        '
        Me.lnk_Kapcsolattesztelese.AutoSize = True
        Me.lnk_Kapcsolattesztelese.Location = New System.Drawing.Point(16, 200)
        Me.lnk_Kapcsolattesztelese.Name = "lnk_Kapcsolattesztelese"
        Me.lnk_Kapcsolattesztelese.Size = New System.Drawing.Size(104, 13)
        Me.lnk_Kapcsolattesztelese.TabIndex = 5
        Me.lnk_Kapcsolattesztelese.TabStop = True
        Me.lnk_Kapcsolattesztelese.Text = "Kapcsolat tesztelése"
        '
        'txt_Jelszo
        '
        Me.txt_Jelszo.Location = New System.Drawing.Point(16, 176)
        Me.txt_Jelszo.MaxLength = 50
        Me.txt_Jelszo.Name = "txt_Jelszo"
        Me.txt_Jelszo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Jelszo.Size = New System.Drawing.Size(328, 20)
        Me.txt_Jelszo.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(416, 409)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(552, 409)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "ENTER"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(416, 361)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 42
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(552, 361)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 43
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "&Mentés"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Beállítások mentése")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lnk_TesztBelepesiAdatokFejlesztesben
        '
        Me.lnk_TesztBelepesiAdatokFejlesztesben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_TesztBelepesiAdatokFejlesztesben.AutoSize = True
        Me.lnk_TesztBelepesiAdatokFejlesztesben.Location = New System.Drawing.Point(16, 395)
        Me.lnk_TesztBelepesiAdatokFejlesztesben.Name = "lnk_TesztBelepesiAdatokFejlesztesben"
        Me.lnk_TesztBelepesiAdatokFejlesztesben.Size = New System.Drawing.Size(175, 13)
        Me.lnk_TesztBelepesiAdatokFejlesztesben.TabIndex = 46
        Me.lnk_TesztBelepesiAdatokFejlesztesben.TabStop = True
        Me.lnk_TesztBelepesiAdatokFejlesztesben.Text = "Teszt belépési adatok fejlesztésben"
        Me.lnk_TesztBelepesiAdatokFejlesztesben.Visible = False
        '
        'frm_futar_csomag_adatlap_beallitas
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(688, 435)
        Me.Controls.Add(Me.lnk_TesztBelepesiAdatokFejlesztesben)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_futar_csomag_adatlap_beallitas"
        Me.Text = "frm_futar_csomag_adatlap_beallitas"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txt_Jelszo As TextBox
    Friend WithEvents lbl_Jelszo As Label
    Friend WithEvents txt_Felhasznalonev As TextBox
    Friend WithEvents lbl_Felhasznalonev As Label
    Friend WithEvents lbl_FutarSzolgaltatoNeve As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents lnk_Kapcsolattesztelese As LinkLabel
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents txt_KliensAzonosito As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents chk_TesztUzemmod As CheckBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents lnk_TesztBelepesiAdatokFejlesztesben As LinkLabel
    Friend WithEvents Panel1 As Panel
End Class
