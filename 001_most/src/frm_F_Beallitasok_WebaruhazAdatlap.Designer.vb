<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_F_Beallitasok_WebaruhazAdatlap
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
        Me.dtp_InduloDatum = New System.Windows.Forms.DateTimePicker()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_WebaruhazElnevezese = New System.Windows.Forms.TextBox()
        Me.lnk_Tesztadatopk = New System.Windows.Forms.LinkLabel()
        Me.chk_Alapertelmezett = New System.Windows.Forms.CheckBox()
        Me.txt_WebaruhazUnasAuthCode = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txt_WebaruhazUnasShopId = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txt_WebaruhazUnasPasswordCrypt = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txt_WebaruhazUnasUsername = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_Rendben = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dtp_InduloDatum)
        Me.GroupBox1.Controls.Add(Me.Label80)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txt_WebaruhazElnevezese)
        Me.GroupBox1.Controls.Add(Me.lnk_Tesztadatopk)
        Me.GroupBox1.Controls.Add(Me.chk_Alapertelmezett)
        Me.GroupBox1.Controls.Add(Me.txt_WebaruhazUnasAuthCode)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txt_WebaruhazUnasShopId)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.txt_WebaruhazUnasPasswordCrypt)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.txt_WebaruhazUnasUsername)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(502, 372)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'dtp_InduloDatum
        '
        Me.dtp_InduloDatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_InduloDatum.Location = New System.Drawing.Point(19, 296)
        Me.dtp_InduloDatum.Name = "dtp_InduloDatum"
        Me.dtp_InduloDatum.Size = New System.Drawing.Size(186, 20)
        Me.dtp_InduloDatum.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.dtp_InduloDatum, "A webes rendelések beolvasása ettől a tátumtól történjen.")
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(16, 280)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(71, 13)
        Me.Label80.TabIndex = 42
        Me.Label80.Text = "Induló dátum:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(143, 13)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Webáruház elnevezése:"
        '
        'txt_WebaruhazElnevezese
        '
        Me.txt_WebaruhazElnevezese.Location = New System.Drawing.Point(18, 41)
        Me.txt_WebaruhazElnevezese.MaxLength = 50
        Me.txt_WebaruhazElnevezese.Name = "txt_WebaruhazElnevezese"
        Me.txt_WebaruhazElnevezese.Size = New System.Drawing.Size(376, 20)
        Me.txt_WebaruhazElnevezese.TabIndex = 40
        '
        'lnk_Tesztadatopk
        '
        Me.lnk_Tesztadatopk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_Tesztadatopk.AutoSize = True
        Me.lnk_Tesztadatopk.Location = New System.Drawing.Point(256, 24)
        Me.lnk_Tesztadatopk.Name = "lnk_Tesztadatopk"
        Me.lnk_Tesztadatopk.Size = New System.Drawing.Size(136, 13)
        Me.lnk_Tesztadatopk.TabIndex = 38
        Me.lnk_Tesztadatopk.TabStop = True
        Me.lnk_Tesztadatopk.Text = "Tesztadatok (fejlesztesben)"
        Me.lnk_Tesztadatopk.Visible = False
        '
        'chk_Alapertelmezett
        '
        Me.chk_Alapertelmezett.AutoSize = True
        Me.chk_Alapertelmezett.Location = New System.Drawing.Point(16, 328)
        Me.chk_Alapertelmezett.Name = "chk_Alapertelmezett"
        Me.chk_Alapertelmezett.Size = New System.Drawing.Size(349, 17)
        Me.chk_Alapertelmezett.TabIndex = 17
        Me.chk_Alapertelmezett.Text = "Alapértelmezett (készlet és ár szinkronizálás ebben a webáruházban)"
        Me.chk_Alapertelmezett.UseVisualStyleBackColor = True
        '
        'txt_WebaruhazUnasAuthCode
        '
        Me.txt_WebaruhazUnasAuthCode.Location = New System.Drawing.Point(18, 236)
        Me.txt_WebaruhazUnasAuthCode.MaxLength = 50
        Me.txt_WebaruhazUnasAuthCode.Name = "txt_WebaruhazUnasAuthCode"
        Me.txt_WebaruhazUnasAuthCode.Size = New System.Drawing.Size(376, 20)
        Me.txt_WebaruhazUnasAuthCode.TabIndex = 16
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label29.Location = New System.Drawing.Point(18, 220)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(66, 13)
        Me.Label29.TabIndex = 15
        Me.Label29.Text = "AuthCode:"
        '
        'txt_WebaruhazUnasShopId
        '
        Me.txt_WebaruhazUnasShopId.Location = New System.Drawing.Point(18, 188)
        Me.txt_WebaruhazUnasShopId.MaxLength = 50
        Me.txt_WebaruhazUnasShopId.Name = "txt_WebaruhazUnasShopId"
        Me.txt_WebaruhazUnasShopId.Size = New System.Drawing.Size(376, 20)
        Me.txt_WebaruhazUnasShopId.TabIndex = 14
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label28.Location = New System.Drawing.Point(18, 172)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(51, 13)
        Me.Label28.TabIndex = 13
        Me.Label28.Text = "ShopId:"
        '
        'txt_WebaruhazUnasPasswordCrypt
        '
        Me.txt_WebaruhazUnasPasswordCrypt.Location = New System.Drawing.Point(18, 140)
        Me.txt_WebaruhazUnasPasswordCrypt.MaxLength = 100
        Me.txt_WebaruhazUnasPasswordCrypt.Name = "txt_WebaruhazUnasPasswordCrypt"
        Me.txt_WebaruhazUnasPasswordCrypt.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_WebaruhazUnasPasswordCrypt.Size = New System.Drawing.Size(376, 20)
        Me.txt_WebaruhazUnasPasswordCrypt.TabIndex = 12
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label26.Location = New System.Drawing.Point(18, 76)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(67, 13)
        Me.Label26.TabIndex = 9
        Me.Label26.Text = "Username:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label27.Location = New System.Drawing.Point(18, 124)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(94, 13)
        Me.Label27.TabIndex = 11
        Me.Label27.Text = "PasswordCrypt:"
        '
        'txt_WebaruhazUnasUsername
        '
        Me.txt_WebaruhazUnasUsername.Location = New System.Drawing.Point(18, 92)
        Me.txt_WebaruhazUnasUsername.MaxLength = 50
        Me.txt_WebaruhazUnasUsername.Name = "txt_WebaruhazUnasUsername"
        Me.txt_WebaruhazUnasUsername.Size = New System.Drawing.Size(376, 20)
        Me.txt_WebaruhazUnasUsername.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(249, 451)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Rendben
        '
        Me.lbl_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Rendben.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Rendben.ForeColor = System.Drawing.Color.Green
        Me.lbl_Rendben.Location = New System.Drawing.Point(385, 451)
        Me.lbl_Rendben.Name = "lbl_Rendben"
        Me.lbl_Rendben.Size = New System.Drawing.Size(128, 16)
        Me.lbl_Rendben.TabIndex = 36
        Me.lbl_Rendben.Text = "ENTER"
        Me.lbl_Rendben.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(249, 403)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 34
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(385, 403)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 35
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_F_Beallitasok_WebaruhazAdatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(526, 478)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbl_Rendben)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_F_Beallitasok_WebaruhazAdatlap"
        Me.Text = "frm_F_Beallitasok_WebaruhazAdatlap"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_WebaruhazUnasAuthCode As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txt_WebaruhazUnasShopId As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txt_WebaruhazUnasPasswordCrypt As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txt_WebaruhazUnasUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Rendben As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents chk_Alapertelmezett As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lnk_Tesztadatopk As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_WebaruhazElnevezese As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents dtp_InduloDatum As DateTimePicker
    Friend WithEvents Label80 As Label
End Class
