<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_M_UjBizonylatRogzitese_Vonalkoddal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_M_UjBizonylatRogzitese_Vonalkoddal))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.nud_Mennyiseg = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rdo_GyariSzambeolvasasa = New System.Windows.Forms.RadioButton()
        Me.rdo_VonalkodBeolvasasa = New System.Windows.Forms.RadioButton()
        Me.chk_Nekeszletrol = New System.Windows.Forms.CheckBox()
        Me.cmb_raktar = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmb_AFA = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Usr_InfoText1 = New most.usr_InfoText()
        Me.txt_Vonalkod = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nud_Mennyiseg, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TabControl1.Size = New System.Drawing.Size(598, 300)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.nud_Mennyiseg)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.rdo_GyariSzambeolvasasa)
        Me.TabPage1.Controls.Add(Me.rdo_VonalkodBeolvasasa)
        Me.TabPage1.Controls.Add(Me.chk_Nekeszletrol)
        Me.TabPage1.Controls.Add(Me.cmb_raktar)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.cmb_AFA)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Usr_InfoText1)
        Me.TabPage1.Controls.Add(Me.txt_Vonalkod)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(590, 274)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'nud_Mennyiseg
        '
        Me.nud_Mennyiseg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.nud_Mennyiseg.Location = New System.Drawing.Point(16, 32)
        Me.nud_Mennyiseg.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_Mennyiseg.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Mennyiseg.Name = "nud_Mennyiseg"
        Me.nud_Mennyiseg.Size = New System.Drawing.Size(120, 26)
        Me.nud_Mennyiseg.TabIndex = 1
        Me.nud_Mennyiseg.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(16, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "ALT+M"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.UseWaitCursor = True
        '
        'rdo_GyariSzambeolvasasa
        '
        Me.rdo_GyariSzambeolvasasa.AutoSize = True
        Me.rdo_GyariSzambeolvasasa.Location = New System.Drawing.Point(16, 120)
        Me.rdo_GyariSzambeolvasasa.Name = "rdo_GyariSzambeolvasasa"
        Me.rdo_GyariSzambeolvasasa.Size = New System.Drawing.Size(133, 17)
        Me.rdo_GyariSzambeolvasasa.TabIndex = 11
        Me.rdo_GyariSzambeolvasasa.TabStop = True
        Me.rdo_GyariSzambeolvasasa.Text = "Gyári szám beolvasása"
        Me.rdo_GyariSzambeolvasasa.UseVisualStyleBackColor = True
        '
        'rdo_VonalkodBeolvasasa
        '
        Me.rdo_VonalkodBeolvasasa.AutoSize = True
        Me.rdo_VonalkodBeolvasasa.Checked = True
        Me.rdo_VonalkodBeolvasasa.Location = New System.Drawing.Point(16, 96)
        Me.rdo_VonalkodBeolvasasa.Name = "rdo_VonalkodBeolvasasa"
        Me.rdo_VonalkodBeolvasasa.Size = New System.Drawing.Size(127, 17)
        Me.rdo_VonalkodBeolvasasa.TabIndex = 10
        Me.rdo_VonalkodBeolvasasa.TabStop = True
        Me.rdo_VonalkodBeolvasasa.Text = "Vonalkód beolvasása"
        Me.rdo_VonalkodBeolvasasa.UseVisualStyleBackColor = True
        '
        'chk_Nekeszletrol
        '
        Me.chk_Nekeszletrol.AutoSize = True
        Me.chk_Nekeszletrol.Location = New System.Drawing.Point(280, 64)
        Me.chk_Nekeszletrol.Name = "chk_Nekeszletrol"
        Me.chk_Nekeszletrol.Size = New System.Drawing.Size(127, 17)
        Me.chk_Nekeszletrol.TabIndex = 9
        Me.chk_Nekeszletrol.TabStop = False
        Me.chk_Nekeszletrol.Text = "Ne vonja le készletről"
        Me.chk_Nekeszletrol.UseVisualStyleBackColor = True
        '
        'cmb_raktar
        '
        Me.cmb_raktar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_raktar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmb_raktar.FormattingEnabled = True
        Me.cmb_raktar.Location = New System.Drawing.Point(280, 32)
        Me.cmb_raktar.Name = "cmb_raktar"
        Me.cmb_raktar.Size = New System.Drawing.Size(280, 28)
        Me.cmb_raktar.TabIndex = 8
        Me.cmb_raktar.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(280, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Raktár:"
        '
        'cmb_AFA
        '
        Me.cmb_AFA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_AFA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmb_AFA.FormattingEnabled = True
        Me.cmb_AFA.Location = New System.Drawing.Point(152, 32)
        Me.cmb_AFA.Name = "cmb_AFA"
        Me.cmb_AFA.Size = New System.Drawing.Size(112, 28)
        Me.cmb_AFA.TabIndex = 6
        Me.cmb_AFA.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(152, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "ÁFA neve:"
        '
        'Usr_InfoText1
        '
        Me.Usr_InfoText1.BackColor = System.Drawing.SystemColors.Info
        Me.Usr_InfoText1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usr_InfoText1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Usr_InfoText1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Usr_InfoText1.Location = New System.Drawing.Point(3, 193)
        Me.Usr_InfoText1.Name = "Usr_InfoText1"
        Me.Usr_InfoText1.Size = New System.Drawing.Size(584, 78)
        Me.Usr_InfoText1.Szoveg = "Tételek felvitele billentyűzet érintése nélkül. Írja be a mennyiséget (ha az nem " &
    "egy), majd olvassa be a vonalkódot. A befejezéshez üssön ESC-t vagy kattintson a " &
    "Vége gombra."
        Me.Usr_InfoText1.TabIndex = 4
        '
        'txt_Vonalkod
        '
        Me.txt_Vonalkod.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_Vonalkod.Location = New System.Drawing.Point(16, 144)
        Me.txt_Vonalkod.Name = "txt_Vonalkod"
        Me.txt_Vonalkod.Size = New System.Drawing.Size(544, 26)
        Me.txt_Vonalkod.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Mennyiség:"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(16, 387)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 46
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
        Me.cmd_Megsem.Location = New System.Drawing.Point(16, 323)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 45
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Vége"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Nincs több tétel, visszatérés a bizonylat írásba.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'frm_M_UjBizonylatRogzitese_Vonalkoddal
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(630, 411)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_M_UjBizonylatRogzitese_Vonalkoddal"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tételek felvitele vonalkódolvasóval"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.nud_Mennyiseg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents nud_Mennyiseg As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents txt_Vonalkod As TextBox
    Friend WithEvents Usr_InfoText1 As usr_InfoText
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents cmb_raktar As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents cmb_AFA As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents chk_Nekeszletrol As CheckBox
    Friend WithEvents rdo_GyariSzambeolvasasa As RadioButton
    Friend WithEvents rdo_VonalkodBeolvasasa As RadioButton
    Friend WithEvents Label2 As Label
End Class
