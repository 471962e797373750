<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_X_ArfolyamLekerdezo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_X_ArfolyamLekerdezo))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.rdo_EKB = New System.Windows.Forms.RadioButton()
        Me.rdo_MNB = New System.Windows.Forms.RadioButton()
        Me.lbl_Dolgozom = New System.Windows.Forms.Label()
        Me.lnk_BankArfolyamLekeres = New System.Windows.Forms.LinkLabel()
        Me.lbl_Arfolyam = New System.Windows.Forms.Label()
        Me.nud_Arfolyam = New System.Windows.Forms.NumericUpDown()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.dtp_Datum = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmb_Penznem = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.nud_KonyvvezetesiArfolyam = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_KonyvvezetesiPenznem = New System.Windows.Forms.ComboBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Arfolyam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_KonyvvezetesiArfolyam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TabControl1.Size = New System.Drawing.Size(536, 254)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmb_KonyvvezetesiPenznem)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.cmb_Penznem)
        Me.TabPage1.Controls.Add(Me.PictureBox4)
        Me.TabPage1.Controls.Add(Me.PictureBox3)
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Controls.Add(Me.nud_KonyvvezetesiArfolyam)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.LinkLabel2)
        Me.TabPage1.Controls.Add(Me.rdo_EKB)
        Me.TabPage1.Controls.Add(Me.rdo_MNB)
        Me.TabPage1.Controls.Add(Me.lbl_Dolgozom)
        Me.TabPage1.Controls.Add(Me.lnk_BankArfolyamLekeres)
        Me.TabPage1.Controls.Add(Me.lbl_Arfolyam)
        Me.TabPage1.Controls.Add(Me.nud_Arfolyam)
        Me.TabPage1.Controls.Add(Me.LinkLabel1)
        Me.TabPage1.Controls.Add(Me.dtp_Datum)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(528, 228)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Árfolyam beállítás"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(160, 144)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 39
        Me.PictureBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(376, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(123, 13)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Könyvvezetés pénznem:"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(165, 44)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(103, 13)
        Me.LinkLabel2.TabIndex = 3
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "www.ecb.europa.eu"
        '
        'rdo_EKB
        '
        Me.rdo_EKB.AutoSize = True
        Me.rdo_EKB.Location = New System.Drawing.Point(168, 24)
        Me.rdo_EKB.Name = "rdo_EKB"
        Me.rdo_EKB.Size = New System.Drawing.Size(88, 17)
        Me.rdo_EKB.TabIndex = 1
        Me.rdo_EKB.TabStop = True
        Me.rdo_EKB.Text = "EKB árfolyam"
        Me.rdo_EKB.UseVisualStyleBackColor = True
        '
        'rdo_MNB
        '
        Me.rdo_MNB.AutoSize = True
        Me.rdo_MNB.Checked = True
        Me.rdo_MNB.Location = New System.Drawing.Point(25, 24)
        Me.rdo_MNB.Name = "rdo_MNB"
        Me.rdo_MNB.Size = New System.Drawing.Size(91, 17)
        Me.rdo_MNB.TabIndex = 0
        Me.rdo_MNB.TabStop = True
        Me.rdo_MNB.Text = "MNB árfolyam"
        Me.rdo_MNB.UseVisualStyleBackColor = True
        '
        'lbl_Dolgozom
        '
        Me.lbl_Dolgozom.AutoSize = True
        Me.lbl_Dolgozom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Dolgozom.Location = New System.Drawing.Point(168, 104)
        Me.lbl_Dolgozom.Name = "lbl_Dolgozom"
        Me.lbl_Dolgozom.Size = New System.Drawing.Size(63, 13)
        Me.lbl_Dolgozom.TabIndex = 36
        Me.lbl_Dolgozom.Text = "Dolgozom..."
        Me.lbl_Dolgozom.Visible = False
        '
        'lnk_BankArfolyamLekeres
        '
        Me.lnk_BankArfolyamLekeres.AutoSize = True
        Me.lnk_BankArfolyamLekeres.Location = New System.Drawing.Point(168, 88)
        Me.lnk_BankArfolyamLekeres.Name = "lnk_BankArfolyamLekeres"
        Me.lnk_BankArfolyamLekeres.Size = New System.Drawing.Size(86, 13)
        Me.lnk_BankArfolyamLekeres.TabIndex = 8
        Me.lnk_BankArfolyamLekeres.TabStop = True
        Me.lnk_BankArfolyamLekeres.Text = "Lekérés indítása"
        '
        'lbl_Arfolyam
        '
        Me.lbl_Arfolyam.AutoSize = True
        Me.lbl_Arfolyam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Arfolyam.Location = New System.Drawing.Point(192, 128)
        Me.lbl_Arfolyam.Name = "lbl_Arfolyam"
        Me.lbl_Arfolyam.Size = New System.Drawing.Size(144, 13)
        Me.lbl_Arfolyam.TabIndex = 34
        Me.lbl_Arfolyam.Text = "Könyvvezetési árfolyam:"
        '
        'nud_Arfolyam
        '
        Me.nud_Arfolyam.DecimalPlaces = 6
        Me.nud_Arfolyam.Location = New System.Drawing.Point(192, 184)
        Me.nud_Arfolyam.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nud_Arfolyam.Name = "nud_Arfolyam"
        Me.nud_Arfolyam.Size = New System.Drawing.Size(144, 20)
        Me.nud_Arfolyam.TabIndex = 7
        Me.nud_Arfolyam.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(25, 44)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(69, 13)
        Me.LinkLabel1.TabIndex = 2
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "www.mnb.hu"
        '
        'dtp_Datum
        '
        Me.dtp_Datum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_Datum.Location = New System.Drawing.Point(24, 88)
        Me.dtp_Datum.Name = "dtp_Datum"
        Me.dtp_Datum.Size = New System.Drawing.Size(128, 20)
        Me.dtp_Datum.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Dátum:"
        '
        'cmb_Penznem
        '
        Me.cmb_Penznem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Penznem.Enabled = False
        Me.cmb_Penznem.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmb_Penznem.FormattingEnabled = True
        Me.cmb_Penznem.Location = New System.Drawing.Point(24, 144)
        Me.cmb_Penznem.Name = "cmb_Penznem"
        Me.cmb_Penznem.Size = New System.Drawing.Size(128, 63)
        Me.cmb_Penznem.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(284, 332)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(420, 332)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "ENTER"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(284, 284)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 9
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(420, 284)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 10
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'nud_KonyvvezetesiArfolyam
        '
        Me.nud_KonyvvezetesiArfolyam.DecimalPlaces = 6
        Me.nud_KonyvvezetesiArfolyam.Location = New System.Drawing.Point(192, 144)
        Me.nud_KonyvvezetesiArfolyam.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nud_KonyvvezetesiArfolyam.Name = "nud_KonyvvezetesiArfolyam"
        Me.nud_KonyvvezetesiArfolyam.Size = New System.Drawing.Size(144, 20)
        Me.nud_KonyvvezetesiArfolyam.TabIndex = 41
        Me.nud_KonyvvezetesiArfolyam.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(344, 144)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 42
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(344, 184)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 43
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(160, 184)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 44
        Me.PictureBox4.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Forrás pénznem:"
        '
        'cmb_KonyvvezetesiPenznem
        '
        Me.cmb_KonyvvezetesiPenznem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_KonyvvezetesiPenznem.Enabled = False
        Me.cmb_KonyvvezetesiPenznem.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmb_KonyvvezetesiPenznem.FormattingEnabled = True
        Me.cmb_KonyvvezetesiPenznem.Location = New System.Drawing.Point(376, 144)
        Me.cmb_KonyvvezetesiPenznem.Name = "cmb_KonyvvezetesiPenznem"
        Me.cmb_KonyvvezetesiPenznem.Size = New System.Drawing.Size(128, 63)
        Me.cmb_KonyvvezetesiPenznem.TabIndex = 45
        '
        'frm_X_ArfolyamLekerdezo
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(568, 354)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_X_ArfolyamLekerdezo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Árfolyam beállítás"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Arfolyam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_KonyvvezetesiArfolyam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As Windows.Forms.TabControl
    Friend WithEvents TabPage1 As Windows.Forms.TabPage
    Friend WithEvents cmb_Penznem As Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents dtp_Datum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk_BankArfolyamLekeres As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_Arfolyam As System.Windows.Forms.Label
    Friend WithEvents nud_Arfolyam As System.Windows.Forms.NumericUpDown
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents lbl_Dolgozom As Windows.Forms.Label
    Friend WithEvents LinkLabel2 As Windows.Forms.LinkLabel
    Friend WithEvents rdo_EKB As Windows.Forms.RadioButton
    Friend WithEvents rdo_MNB As Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As Windows.Forms.PictureBox
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents nud_KonyvvezetesiArfolyam As Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox4 As Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As Windows.Forms.PictureBox
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents cmb_KonyvvezetesiPenznem As Windows.Forms.ComboBox
End Class
