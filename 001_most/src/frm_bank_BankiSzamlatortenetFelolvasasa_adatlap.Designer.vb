<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_bank_BankiSzamlatortenetFelolvasasa_adatlap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_bank_BankiSzamlatortenetFelolvasasa_adatlap))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Usr_ProgressBar1 = New most.usr_ProgressBar()
        Me.cmd_FajlKivalasztasa = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rdo_KozlemenySzamlasorszamAlapjan = New System.Windows.Forms.RadioButton()
        Me.rdo_CsakOlvassaBe = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.txt_FajlNeve = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_Bank = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnk_Alapertelmezett = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Usr_ProgressBar1)
        Me.GroupBox1.Controls.Add(Me.cmd_FajlKivalasztasa)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.txt_FajlNeve)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmb_Bank)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lnk_Alapertelmezett)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(627, 380)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'Usr_ProgressBar1
        '
        Me.Usr_ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_ProgressBar1.Location = New System.Drawing.Point(25, 297)
        Me.Usr_ProgressBar1.Name = "Usr_ProgressBar1"
        Me.Usr_ProgressBar1.Size = New System.Drawing.Size(578, 62)
        Me.Usr_ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Blocks
        Me.Usr_ProgressBar1.TabIndex = 7
        Me.Usr_ProgressBar1.Value = 0
        '
        'cmd_FajlKivalasztasa
        '
        Me.cmd_FajlKivalasztasa.Image = CType(resources.GetObject("cmd_FajlKivalasztasa.Image"), System.Drawing.Image)
        Me.cmd_FajlKivalasztasa.Location = New System.Drawing.Point(574, 97)
        Me.cmd_FajlKivalasztasa.Name = "cmd_FajlKivalasztasa"
        Me.cmd_FajlKivalasztasa.Size = New System.Drawing.Size(20, 20)
        Me.cmd_FajlKivalasztasa.TabIndex = 6
        Me.cmd_FajlKivalasztasa.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.rdo_KozlemenySzamlasorszamAlapjan)
        Me.GroupBox2.Controls.Add(Me.rdo_CsakOlvassaBe)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Location = New System.Drawing.Point(25, 135)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(578, 133)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Összekapcsolás - egyéb műveletek"
        '
        'rdo_KozlemenySzamlasorszamAlapjan
        '
        Me.rdo_KozlemenySzamlasorszamAlapjan.AutoSize = True
        Me.rdo_KozlemenySzamlasorszamAlapjan.Location = New System.Drawing.Point(15, 73)
        Me.rdo_KozlemenySzamlasorszamAlapjan.Name = "rdo_KozlemenySzamlasorszamAlapjan"
        Me.rdo_KozlemenySzamlasorszamAlapjan.Size = New System.Drawing.Size(365, 17)
        Me.rdo_KozlemenySzamlasorszamAlapjan.TabIndex = 6
        Me.rdo_KozlemenySzamlasorszamAlapjan.Text = "Közleményben található számlasorszám alapján számlát tegye kifizetettre"
        Me.rdo_KozlemenySzamlasorszamAlapjan.UseVisualStyleBackColor = True
        '
        'rdo_CsakOlvassaBe
        '
        Me.rdo_CsakOlvassaBe.AutoSize = True
        Me.rdo_CsakOlvassaBe.Checked = True
        Me.rdo_CsakOlvassaBe.Location = New System.Drawing.Point(15, 27)
        Me.rdo_CsakOlvassaBe.Name = "rdo_CsakOlvassaBe"
        Me.rdo_CsakOlvassaBe.Size = New System.Drawing.Size(197, 17)
        Me.rdo_CsakOlvassaBe.TabIndex = 5
        Me.rdo_CsakOlvassaBe.TabStop = True
        Me.rdo_CsakOlvassaBe.Text = "Csak olvassa be, ne történjen semmi"
        Me.rdo_CsakOlvassaBe.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(15, 50)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(194, 17)
        Me.RadioButton1.TabIndex = 4
        Me.RadioButton1.Text = "A közleményben ügyfélkód szerepel"
        Me.ToolTip1.SetToolTip(Me.RadioButton1, "A befizetéshez ügyfélkód tartozik, a közleményben ez szerepel.")
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'txt_FajlNeve
        '
        Me.txt_FajlNeve.Location = New System.Drawing.Point(25, 97)
        Me.txt_FajlNeve.Name = "txt_FajlNeve"
        Me.txt_FajlNeve.Size = New System.Drawing.Size(543, 20)
        Me.txt_FajlNeve.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(22, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Fájl kiválasztása:"
        '
        'cmb_Bank
        '
        Me.cmb_Bank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Bank.FormattingEnabled = True
        Me.cmb_Bank.Items.AddRange(New Object() {"OTP Direkt", "Tiszántúli Takarékszövetkezet"})
        Me.cmb_Bank.Location = New System.Drawing.Point(25, 44)
        Me.cmb_Bank.Name = "cmb_Bank"
        Me.cmb_Bank.Size = New System.Drawing.Size(543, 21)
        Me.cmb_Bank.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Bank:"
        '
        'lnk_Alapertelmezett
        '
        Me.lnk_Alapertelmezett.Location = New System.Drawing.Point(487, 28)
        Me.lnk_Alapertelmezett.Name = "lnk_Alapertelmezett"
        Me.lnk_Alapertelmezett.Size = New System.Drawing.Size(81, 19)
        Me.lnk_Alapertelmezett.TabIndex = 8
        Me.lnk_Alapertelmezett.TabStop = True
        Me.lnk_Alapertelmezett.Text = "Alapértelmezett"
        Me.lnk_Alapertelmezett.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(374, 471)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(510, 471)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "ENTER"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(374, 408)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 46
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Folyamat megszakítása.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(510, 408)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 47
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "Beolvas"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Banki számlatörténet fájl feldolgozása.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 472)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(651, 22)
        Me.StatusStrip1.TabIndex = 50
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(636, 17)
        Me.ToolStripStatusLabel1.Spring = True
        '
        'frm_bank_BankiSzamlatortenetFelolvasasa_adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(651, 494)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_bank_BankiSzamlatortenetFelolvasasa_adatlap"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_b_BankiSzamlatortenetFelolvasasa_Adatlap"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_Bank As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Usr_ProgressBar1 As most.usr_ProgressBar
    Friend WithEvents cmd_FajlKivalasztasa As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txt_FajlNeve As System.Windows.Forms.TextBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lnk_Alapertelmezett As System.Windows.Forms.LinkLabel
    Friend WithEvents rdo_KozlemenySzamlasorszamAlapjan As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_CsakOlvassaBe As System.Windows.Forms.RadioButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
End Class
