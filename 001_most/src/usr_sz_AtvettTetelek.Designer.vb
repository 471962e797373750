<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_sz_AtvettTetelek
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usr_sz_AtvettTetelek))
        Me.lnk_GyariszamElozmenyek = New System.Windows.Forms.LinkLabel()
        Me.lbl_Gyariszam = New System.Windows.Forms.Label()
        Me.txt_AtvettTetelGyariszama = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_AtvettTetelMegjegyzes = New System.Windows.Forms.TextBox()
        Me.cmd_tetelFelfesz = New System.Windows.Forms.Button()
        Me.nud_AtvettTetelMennyiseg = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Usr_ComboKeresovel_AtvettTetel = New most.usr_ComboKeresovel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txt_Mertekegyseg = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Usrgrd_AtvettTetelek = New most.usr_datagridview()
        Me.dtp_AtvetelDatuma = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lnk_EgyTetelTorlese = New System.Windows.Forms.LinkLabel()
        CType(Me.nud_AtvettTetelMennyiseg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lnk_GyariszamElozmenyek
        '
        Me.lnk_GyariszamElozmenyek.Enabled = False
        Me.lnk_GyariszamElozmenyek.Location = New System.Drawing.Point(296, 16)
        Me.lnk_GyariszamElozmenyek.Name = "lnk_GyariszamElozmenyek"
        Me.lnk_GyariszamElozmenyek.Size = New System.Drawing.Size(100, 16)
        Me.lnk_GyariszamElozmenyek.TabIndex = 13
        Me.lnk_GyariszamElozmenyek.TabStop = True
        Me.lnk_GyariszamElozmenyek.Text = "Előzmények"
        Me.lnk_GyariszamElozmenyek.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_Gyariszam
        '
        Me.lbl_Gyariszam.AutoSize = True
        Me.lbl_Gyariszam.Location = New System.Drawing.Point(16, 16)
        Me.lbl_Gyariszam.Name = "lbl_Gyariszam"
        Me.lbl_Gyariszam.Size = New System.Drawing.Size(58, 13)
        Me.lbl_Gyariszam.TabIndex = 12
        Me.lbl_Gyariszam.Text = "Gyáriszám:"
        '
        'txt_AtvettTetelGyariszama
        '
        Me.txt_AtvettTetelGyariszama.Location = New System.Drawing.Point(16, 32)
        Me.txt_AtvettTetelGyariszama.MaxLength = 30
        Me.txt_AtvettTetelGyariszama.Name = "txt_AtvettTetelGyariszama"
        Me.txt_AtvettTetelGyariszama.Size = New System.Drawing.Size(376, 20)
        Me.txt_AtvettTetelGyariszama.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 112)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(127, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Megjegyzés, hiba leírása:"
        '
        'txt_AtvettTetelMegjegyzes
        '
        Me.txt_AtvettTetelMegjegyzes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_AtvettTetelMegjegyzes.Location = New System.Drawing.Point(16, 128)
        Me.txt_AtvettTetelMegjegyzes.Multiline = True
        Me.txt_AtvettTetelMegjegyzes.Name = "txt_AtvettTetelMegjegyzes"
        Me.txt_AtvettTetelMegjegyzes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_AtvettTetelMegjegyzes.Size = New System.Drawing.Size(816, 64)
        Me.txt_AtvettTetelMegjegyzes.TabIndex = 19
        '
        'cmd_tetelFelfesz
        '
        Me.cmd_tetelFelfesz.Image = CType(resources.GetObject("cmd_tetelFelfesz.Image"), System.Drawing.Image)
        Me.cmd_tetelFelfesz.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_tetelFelfesz.Location = New System.Drawing.Point(16, 200)
        Me.cmd_tetelFelfesz.Name = "cmd_tetelFelfesz"
        Me.cmd_tetelFelfesz.Size = New System.Drawing.Size(96, 32)
        Me.cmd_tetelFelfesz.TabIndex = 18
        Me.cmd_tetelFelfesz.Text = "Felvesz"
        Me.cmd_tetelFelfesz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_tetelFelfesz.UseVisualStyleBackColor = True
        '
        'nud_AtvettTetelMennyiseg
        '
        Me.nud_AtvettTetelMennyiseg.Location = New System.Drawing.Point(408, 80)
        Me.nud_AtvettTetelMennyiseg.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_AtvettTetelMennyiseg.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_AtvettTetelMennyiseg.Name = "nud_AtvettTetelMennyiseg"
        Me.nud_AtvettTetelMennyiseg.Size = New System.Drawing.Size(96, 20)
        Me.nud_AtvettTetelMennyiseg.TabIndex = 17
        Me.nud_AtvettTetelMennyiseg.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(408, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Mennyiség:"
        '
        'Usr_ComboKeresovel_AtvettTetel
        '
        Me.Usr_ComboKeresovel_AtvettTetel.Caption = "Kiválaszt:"
        Me.Usr_ComboKeresovel_AtvettTetel.FelvitelMegengedett = True
        Me.Usr_ComboKeresovel_AtvettTetel.Kotelezo = True
        Me.Usr_ComboKeresovel_AtvettTetel.Location = New System.Drawing.Point(16, 64)
        Me.Usr_ComboKeresovel_AtvettTetel.ModositasMegengedett = False
        Me.Usr_ComboKeresovel_AtvettTetel.Name = "Usr_ComboKeresovel_AtvettTetel"
        Me.Usr_ComboKeresovel_AtvettTetel.SelectedValue = 0
        Me.Usr_ComboKeresovel_AtvettTetel.Size = New System.Drawing.Size(384, 40)
        Me.Usr_ComboKeresovel_AtvettTetel.TabIndex = 15
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(795, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'txt_Mertekegyseg
        '
        Me.txt_Mertekegyseg.Location = New System.Drawing.Point(520, 80)
        Me.txt_Mertekegyseg.Name = "txt_Mertekegyseg"
        Me.txt_Mertekegyseg.ReadOnly = True
        Me.txt_Mertekegyseg.Size = New System.Drawing.Size(100, 20)
        Me.txt_Mertekegyseg.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(520, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Mértékegység:"
        '
        'Usrgrd_AtvettTetelek
        '
        Me.Usrgrd_AtvettTetelek.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usrgrd_AtvettTetelek.BackColor = System.Drawing.Color.Transparent
        Me.Usrgrd_AtvettTetelek.Location = New System.Drawing.Point(16, 240)
        Me.Usrgrd_AtvettTetelek.Name = "Usrgrd_AtvettTetelek"
        Me.Usrgrd_AtvettTetelek.Size = New System.Drawing.Size(819, 296)
        Me.Usrgrd_AtvettTetelek.TabIndex = 24
        Me.Usrgrd_AtvettTetelek.TorlesMegengedett = False
        '
        'dtp_AtvetelDatuma
        '
        Me.dtp_AtvetelDatuma.CustomFormat = "yyyy.MM.dd HH:mm"
        Me.dtp_AtvetelDatuma.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_AtvetelDatuma.Location = New System.Drawing.Point(408, 32)
        Me.dtp_AtvetelDatuma.Name = "dtp_AtvetelDatuma"
        Me.dtp_AtvetelDatuma.Size = New System.Drawing.Size(208, 20)
        Me.dtp_AtvetelDatuma.TabIndex = 25
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(408, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Átvétel dátuma:"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lnk_EgyTetelTorlese
        '
        Me.lnk_EgyTetelTorlese.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_EgyTetelTorlese.Image = CType(resources.GetObject("lnk_EgyTetelTorlese.Image"), System.Drawing.Image)
        Me.lnk_EgyTetelTorlese.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnk_EgyTetelTorlese.Location = New System.Drawing.Point(8, 544)
        Me.lnk_EgyTetelTorlese.Name = "lnk_EgyTetelTorlese"
        Me.lnk_EgyTetelTorlese.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lnk_EgyTetelTorlese.Size = New System.Drawing.Size(224, 24)
        Me.lnk_EgyTetelTorlese.TabIndex = 27
        Me.lnk_EgyTetelTorlese.TabStop = True
        Me.lnk_EgyTetelTorlese.Text = "Egy átvett tétel törlése"
        Me.lnk_EgyTetelTorlese.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'usr_sz_AtvettTetelek
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lnk_EgyTetelTorlese)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtp_AtvetelDatuma)
        Me.Controls.Add(Me.Usrgrd_AtvettTetelek)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_Mertekegyseg)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txt_AtvettTetelMegjegyzes)
        Me.Controls.Add(Me.cmd_tetelFelfesz)
        Me.Controls.Add(Me.nud_AtvettTetelMennyiseg)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Usr_ComboKeresovel_AtvettTetel)
        Me.Controls.Add(Me.lnk_GyariszamElozmenyek)
        Me.Controls.Add(Me.lbl_Gyariszam)
        Me.Controls.Add(Me.txt_AtvettTetelGyariszama)
        Me.Name = "usr_sz_AtvettTetelek"
        Me.Size = New System.Drawing.Size(845, 575)
        CType(Me.nud_AtvettTetelMennyiseg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnk_GyariszamElozmenyek As LinkLabel
    Friend WithEvents lbl_Gyariszam As Label
    Friend WithEvents txt_AtvettTetelGyariszama As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txt_AtvettTetelMegjegyzes As TextBox
    Friend WithEvents cmd_tetelFelfesz As Button
    Friend WithEvents nud_AtvettTetelMennyiseg As NumericUpDown
    Friend WithEvents Label11 As Label
    Friend WithEvents Usr_ComboKeresovel_AtvettTetel As usr_ComboKeresovel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents txt_Mertekegyseg As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Usrgrd_AtvettTetelek As usr_datagridview
    Friend WithEvents dtp_AtvetelDatuma As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents lnk_EgyTetelTorlese As LinkLabel
End Class
