<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_TerfogatTeruletSzamitas_Adatlap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_TerfogatTeruletSzamitas_Adatlap))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Usr_InfoText1 = New most.usr_InfoText()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmb_EredmenyMertekegyseg = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nud_Eredmeny = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmb_MeretMertekegyseg = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chk_BeszurasMegjegyzesbe = New System.Windows.Forms.CheckBox()
        Me.nud_Szelesseg = New System.Windows.Forms.NumericUpDown()
        Me.nud_Darabszam = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nud_Hosszusag = New System.Windows.Forms.NumericUpDown()
        Me.nud_Magassag = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nud_Eredmeny, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Szelesseg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Darabszam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Hosszusag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Magassag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(249, 549)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "ESC"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(385, 549)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "ENTER"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(249, 501)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 34
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(385, 501)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 35
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(513, 477)
        Me.TabControl1.TabIndex = 38
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Usr_InfoText1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(505, 451)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Usr_InfoText1
        '
        Me.Usr_InfoText1.BackColor = System.Drawing.SystemColors.Info
        Me.Usr_InfoText1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usr_InfoText1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Usr_InfoText1.Location = New System.Drawing.Point(8, 360)
        Me.Usr_InfoText1.Name = "Usr_InfoText1"
        Me.Usr_InfoText1.Size = New System.Drawing.Size(488, 80)
        Me.Usr_InfoText1.Szoveg = resources.GetString("Usr_InfoText1.Szoveg")
        Me.Usr_InfoText1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmb_EredmenyMertekegyseg)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.nud_Eredmeny)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 264)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(488, 88)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Eredmény"
        '
        'cmb_EredmenyMertekegyseg
        '
        Me.cmb_EredmenyMertekegyseg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_EredmenyMertekegyseg.FormattingEnabled = True
        Me.cmb_EredmenyMertekegyseg.Items.AddRange(New Object() {"mm3", "cm3", "M3"})
        Me.cmb_EredmenyMertekegyseg.Location = New System.Drawing.Point(152, 40)
        Me.cmb_EredmenyMertekegyseg.Name = "cmb_EredmenyMertekegyseg"
        Me.cmb_EredmenyMertekegyseg.Size = New System.Drawing.Size(152, 21)
        Me.cmb_EredmenyMertekegyseg.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(152, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Mértékegység:"
        '
        'nud_Eredmeny
        '
        Me.nud_Eredmeny.DecimalPlaces = 2
        Me.nud_Eredmeny.Location = New System.Drawing.Point(16, 40)
        Me.nud_Eredmeny.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_Eredmeny.Name = "nud_Eredmeny"
        Me.nud_Eredmeny.ReadOnly = True
        Me.nud_Eredmeny.Size = New System.Drawing.Size(120, 20)
        Me.nud_Eredmeny.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Eredmény:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.cmb_MeretMertekegyseg)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chk_BeszurasMegjegyzesbe)
        Me.GroupBox1.Controls.Add(Me.nud_Szelesseg)
        Me.GroupBox1.Controls.Add(Me.nud_Darabszam)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.nud_Hosszusag)
        Me.GroupBox1.Controls.Add(Me.nud_Magassag)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(488, 248)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Alapadatok"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(344, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(128, 128)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'cmb_MeretMertekegyseg
        '
        Me.cmb_MeretMertekegyseg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_MeretMertekegyseg.FormattingEnabled = True
        Me.cmb_MeretMertekegyseg.Items.AddRange(New Object() {"mm", "cm", "M"})
        Me.cmb_MeretMertekegyseg.Location = New System.Drawing.Point(152, 40)
        Me.cmb_MeretMertekegyseg.Name = "cmb_MeretMertekegyseg"
        Me.cmb_MeretMertekegyseg.Size = New System.Drawing.Size(152, 21)
        Me.cmb_MeretMertekegyseg.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(152, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(132, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Méret mértékegysége:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Szélesség:"
        '
        'chk_BeszurasMegjegyzesbe
        '
        Me.chk_BeszurasMegjegyzesbe.AutoSize = True
        Me.chk_BeszurasMegjegyzesbe.Location = New System.Drawing.Point(16, 216)
        Me.chk_BeszurasMegjegyzesbe.Name = "chk_BeszurasMegjegyzesbe"
        Me.chk_BeszurasMegjegyzesbe.Size = New System.Drawing.Size(401, 17)
        Me.chk_BeszurasMegjegyzesbe.TabIndex = 8
        Me.chk_BeszurasMegjegyzesbe.Text = "A fenti értékek kerüljenek a számlatétel megjegyzés mezőjébe Sz*H*M alakban."
        Me.chk_BeszurasMegjegyzesbe.UseVisualStyleBackColor = True
        '
        'nud_Szelesseg
        '
        Me.nud_Szelesseg.DecimalPlaces = 2
        Me.nud_Szelesseg.Location = New System.Drawing.Point(16, 40)
        Me.nud_Szelesseg.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_Szelesseg.Name = "nud_Szelesseg"
        Me.nud_Szelesseg.Size = New System.Drawing.Size(120, 20)
        Me.nud_Szelesseg.TabIndex = 1
        '
        'nud_Darabszam
        '
        Me.nud_Darabszam.Location = New System.Drawing.Point(16, 184)
        Me.nud_Darabszam.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_Darabszam.Name = "nud_Darabszam"
        Me.nud_Darabszam.Size = New System.Drawing.Size(120, 20)
        Me.nud_Darabszam.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Hosszúság:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Darabszám:"
        '
        'nud_Hosszusag
        '
        Me.nud_Hosszusag.DecimalPlaces = 2
        Me.nud_Hosszusag.Location = New System.Drawing.Point(16, 88)
        Me.nud_Hosszusag.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_Hosszusag.Name = "nud_Hosszusag"
        Me.nud_Hosszusag.Size = New System.Drawing.Size(120, 20)
        Me.nud_Hosszusag.TabIndex = 3
        '
        'nud_Magassag
        '
        Me.nud_Magassag.DecimalPlaces = 2
        Me.nud_Magassag.Location = New System.Drawing.Point(16, 136)
        Me.nud_Magassag.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_Magassag.Name = "nud_Magassag"
        Me.nud_Magassag.Size = New System.Drawing.Size(120, 20)
        Me.nud_Magassag.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Magasság:"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'tmr_Load
        '
        '
        'frm_x_TerfogatTeruletSzamitas_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(527, 572)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_x_TerfogatTeruletSzamitas_Adatlap"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Térfogat és terület számítás"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nud_Eredmeny, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Szelesseg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Darabszam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Hosszusag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Magassag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Usr_InfoText1 As usr_InfoText
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents chk_BeszurasMegjegyzesbe As CheckBox
    Friend WithEvents nud_Szelesseg As NumericUpDown
    Friend WithEvents nud_Darabszam As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents nud_Hosszusag As NumericUpDown
    Friend WithEvents nud_Magassag As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents cmb_MeretMertekegyseg As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents cmb_EredmenyMertekegyseg As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents nud_Eredmeny As NumericUpDown
    Friend WithEvents Label8 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents tmr_Load As Timer
End Class
