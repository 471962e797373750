<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_IFA_BeallitasaTetelre_Adatlap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_IFA_BeallitasaTetelre_Adatlap))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txt_IFA_megnevezése = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txt_tetelMegnevezese = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nud_IFA_minimum = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nud_IFA_erteke = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nud_IFA_maximum = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nud_IFA_szazaleka = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Usr_InfoText1 = New most.usr_InfoText()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lnk_IfaMiEz = New System.Windows.Forms.LinkLabel()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_IFA_minimum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_IFA_erteke, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_IFA_maximum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_IFA_szazaleka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.TabControl1.Size = New System.Drawing.Size(766, 516)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txt_IFA_megnevezése)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.txt_tetelMegnevezese)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.nud_IFA_minimum)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.nud_IFA_erteke)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.nud_IFA_maximum)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.nud_IFA_szazaleka)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Usr_InfoText1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(758, 490)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "IFA"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txt_IFA_megnevezése
        '
        Me.txt_IFA_megnevezése.Location = New System.Drawing.Point(24, 344)
        Me.txt_IFA_megnevezése.MaxLength = 100
        Me.txt_IFA_megnevezése.Name = "txt_IFA_megnevezése"
        Me.txt_IFA_megnevezése.Size = New System.Drawing.Size(520, 20)
        Me.txt_IFA_megnevezése.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.Location = New System.Drawing.Point(24, 328)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(355, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "A kiszámított IFA ezzel a megnevezéssel kerüljön a számlára:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(704, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'txt_tetelMegnevezese
        '
        Me.txt_tetelMegnevezese.Location = New System.Drawing.Point(24, 40)
        Me.txt_tetelMegnevezese.Name = "txt_tetelMegnevezese"
        Me.txt_tetelMegnevezese.ReadOnly = True
        Me.txt_tetelMegnevezese.Size = New System.Drawing.Size(520, 20)
        Me.txt_tetelMegnevezese.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(286, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Tétel megnevezése (ami alapján az IFA kiszámításra kerül):"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(466, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "A százalék alapján kiszámított IFA értékének ezen intervallumban kell lennie szál" &
    "láséjszakánként."
        '
        'nud_IFA_minimum
        '
        Me.nud_IFA_minimum.Location = New System.Drawing.Point(24, 160)
        Me.nud_IFA_minimum.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_IFA_minimum.Name = "nud_IFA_minimum"
        Me.nud_IFA_minimum.Size = New System.Drawing.Size(144, 20)
        Me.nud_IFA_minimum.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(24, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Minimális érték:"
        '
        'nud_IFA_erteke
        '
        Me.nud_IFA_erteke.Location = New System.Drawing.Point(24, 272)
        Me.nud_IFA_erteke.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_IFA_erteke.Name = "nud_IFA_erteke"
        Me.nud_IFA_erteke.Size = New System.Drawing.Size(144, 20)
        Me.nud_IFA_erteke.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(24, 256)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Az IFA értéke (HUF):"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(24, 232)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(302, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "2.) Az IFA alapja a szálláséjszakák száma:"
        '
        'nud_IFA_maximum
        '
        Me.nud_IFA_maximum.Location = New System.Drawing.Point(192, 160)
        Me.nud_IFA_maximum.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_IFA_maximum.Name = "nud_IFA_maximum"
        Me.nud_IFA_maximum.Size = New System.Drawing.Size(144, 20)
        Me.nud_IFA_maximum.TabIndex = 5
        Me.nud_IFA_maximum.Value = New Decimal(New Integer() {99999999, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(192, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Maximális érték:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(275, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "1.) Az IFA alapja a szálláséjszaka díja:"
        '
        'nud_IFA_szazaleka
        '
        Me.nud_IFA_szazaleka.Location = New System.Drawing.Point(24, 120)
        Me.nud_IFA_szazaleka.Name = "nud_IFA_szazaleka"
        Me.nud_IFA_szazaleka.Size = New System.Drawing.Size(144, 20)
        Me.nud_IFA_szazaleka.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Az IFA mértéke %:"
        '
        'Usr_InfoText1
        '
        Me.Usr_InfoText1.BackColor = System.Drawing.SystemColors.Info
        Me.Usr_InfoText1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usr_InfoText1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Usr_InfoText1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Usr_InfoText1.Location = New System.Drawing.Point(3, 391)
        Me.Usr_InfoText1.Name = "Usr_InfoText1"
        Me.Usr_InfoText1.Size = New System.Drawing.Size(752, 96)
        Me.Usr_InfoText1.Szoveg = resources.GetString("Usr_InfoText1.Szoveg")
        Me.Usr_InfoText1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(514, 592)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(650, 592)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "ENTER"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(514, 544)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 34
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(650, 544)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 35
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lnk_IfaMiEz
        '
        Me.lnk_IfaMiEz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_IfaMiEz.AutoSize = True
        Me.lnk_IfaMiEz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnk_IfaMiEz.Location = New System.Drawing.Point(24, 592)
        Me.lnk_IfaMiEz.Name = "lnk_IfaMiEz"
        Me.lnk_IfaMiEz.Size = New System.Drawing.Size(147, 13)
        Me.lnk_IfaMiEz.TabIndex = 41
        Me.lnk_IfaMiEz.TabStop = True
        Me.lnk_IfaMiEz.Text = "További információk a weben"
        Me.ToolTip1.SetToolTip(Me.lnk_IfaMiEz, "További információ az IFA (idegenforgalmi adó) számlázással kapcsolatban a weben.")
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 1
        '
        'frm_x_IFA_BeallitasaTetelre_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(794, 616)
        Me.Controls.Add(Me.lnk_IfaMiEz)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_x_IFA_BeallitasaTetelre_Adatlap"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm_x_IFA_BeallitasaTetelre"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_IFA_minimum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_IFA_erteke, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_IFA_maximum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_IFA_szazaleka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents nud_IFA_maximum As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents nud_IFA_szazaleka As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents Usr_InfoText1 As usr_InfoText
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents nud_IFA_erteke As NumericUpDown
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents nud_IFA_minimum As NumericUpDown
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents txt_tetelMegnevezese As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents txt_IFA_megnevezése As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents lnk_IfaMiEz As LinkLabel
End Class
