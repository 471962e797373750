<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_F_Beallitasok_PenztargepAdatlap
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_PenztargepNeve = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_Raktar = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_Arkategoria = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chk_PosNyomtato_AzonostetelekOsszevonasa = New System.Windows.Forms.CheckBox()
        Me.chk_NeNyomtassonVonalkodotAzOsszesitoVegere = New System.Windows.Forms.CheckBox()
        Me.chk_NeNyomtassonSemmilyenLogot = New System.Windows.Forms.CheckBox()
        Me.chk_CsakIgenyEsetenNyomtasson = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_PosNyomtato_Zaroszoveg = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pct_Logo = New System.Windows.Forms.PictureBox()
        Me.lnk_LogoTallozas = New System.Windows.Forms.LinkLabel()
        Me.lnk_LogoTorles = New System.Windows.Forms.LinkLabel()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pct_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txt_PenztargepNeve)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmb_Raktar)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmb_Arkategoria)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(600, 104)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pénztárgép"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Pénztárgép elnevezése:"
        Me.txt_PenztargepNeve.Location = New System.Drawing.Point(200, 20)
        Me.txt_PenztargepNeve.MaxLength = 255
        Me.txt_PenztargepNeve.Name = "txt_PenztargepNeve"
        Me.txt_PenztargepNeve.Size = New System.Drawing.Size(380, 20)
        Me.txt_PenztargepNeve.TabIndex = 0
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Raktár:"
        Me.cmb_Raktar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Raktar.Location = New System.Drawing.Point(200, 46)
        Me.cmb_Raktar.Name = "cmb_Raktar"
        Me.cmb_Raktar.Size = New System.Drawing.Size(380, 21)
        Me.cmb_Raktar.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmb_Raktar, "Ebből a raktárból fogy a pénztárgépen eladott tétel.")
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Árkategória:"
        Me.cmb_Arkategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Arkategoria.Location = New System.Drawing.Point(200, 72)
        Me.cmb_Arkategoria.Name = "cmb_Arkategoria"
        Me.cmb_Arkategoria.Size = New System.Drawing.Size(380, 21)
        Me.cmb_Arkategoria.TabIndex = 2
        '
        Me.GroupBox2.Controls.Add(Me.chk_PosNyomtato_AzonostetelekOsszevonasa)
        Me.GroupBox2.Controls.Add(Me.chk_NeNyomtassonVonalkodotAzOsszesitoVegere)
        Me.GroupBox2.Controls.Add(Me.chk_NeNyomtassonSemmilyenLogot)
        Me.GroupBox2.Controls.Add(Me.chk_CsakIgenyEsetenNyomtasson)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txt_PosNyomtato_Zaroszoveg)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.pct_Logo)
        Me.GroupBox2.Controls.Add(Me.lnk_LogoTallozas)
        Me.GroupBox2.Controls.Add(Me.lnk_LogoTorles)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 128)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(600, 232)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "POS nyomtató"
        Me.chk_PosNyomtato_AzonostetelekOsszevonasa.AutoSize = True
        Me.chk_PosNyomtato_AzonostetelekOsszevonasa.Location = New System.Drawing.Point(16, 22)
        Me.chk_PosNyomtato_AzonostetelekOsszevonasa.Name = "chk_PosNyomtato_AzonostetelekOsszevonasa"
        Me.chk_PosNyomtato_AzonostetelekOsszevonasa.TabIndex = 0
        Me.chk_PosNyomtato_AzonostetelekOsszevonasa.Text = "Azonos tételek összevonása"
        Me.chk_NeNyomtassonVonalkodotAzOsszesitoVegere.AutoSize = True
        Me.chk_NeNyomtassonVonalkodotAzOsszesitoVegere.Location = New System.Drawing.Point(16, 44)
        Me.chk_NeNyomtassonVonalkodotAzOsszesitoVegere.Name = "chk_NeNyomtassonVonalkodotAzOsszesitoVegere"
        Me.chk_NeNyomtassonVonalkodotAzOsszesitoVegere.TabIndex = 1
        Me.chk_NeNyomtassonVonalkodotAzOsszesitoVegere.Text = "Ne nyomtasson vonalkódot az összesítő végére"
        Me.chk_NeNyomtassonSemmilyenLogot.AutoSize = True
        Me.chk_NeNyomtassonSemmilyenLogot.Location = New System.Drawing.Point(16, 66)
        Me.chk_NeNyomtassonSemmilyenLogot.Name = "chk_NeNyomtassonSemmilyenLogot"
        Me.chk_NeNyomtassonSemmilyenLogot.TabIndex = 2
        Me.chk_NeNyomtassonSemmilyenLogot.Text = "Ne nyomtasson semmilyen logót"
        Me.chk_CsakIgenyEsetenNyomtasson.AutoSize = True
        Me.chk_CsakIgenyEsetenNyomtasson.Location = New System.Drawing.Point(16, 88)
        Me.chk_CsakIgenyEsetenNyomtasson.Name = "chk_CsakIgenyEsetenNyomtasson"
        Me.chk_CsakIgenyEsetenNyomtasson.TabIndex = 3
        Me.chk_CsakIgenyEsetenNyomtasson.Text = "Csak igény esetén nyomtasson"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Összesítő zárószövege:"
        Me.txt_PosNyomtato_Zaroszoveg.Location = New System.Drawing.Point(16, 130)
        Me.txt_PosNyomtato_Zaroszoveg.Multiline = True
        Me.txt_PosNyomtato_Zaroszoveg.Name = "txt_PosNyomtato_Zaroszoveg"
        Me.txt_PosNyomtato_Zaroszoveg.Size = New System.Drawing.Size(360, 88)
        Me.txt_PosNyomtato_Zaroszoveg.TabIndex = 4
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(392, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Logó:"
        Me.pct_Logo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct_Logo.Location = New System.Drawing.Point(392, 40)
        Me.pct_Logo.Name = "pct_Logo"
        Me.pct_Logo.Size = New System.Drawing.Size(190, 140)
        Me.pct_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pct_Logo.TabStop = False
        Me.pct_Logo.Tag = ""
        Me.lnk_LogoTallozas.AutoSize = True
        Me.lnk_LogoTallozas.Location = New System.Drawing.Point(392, 186)
        Me.lnk_LogoTallozas.Name = "lnk_LogoTallozas"
        Me.lnk_LogoTallozas.TabIndex = 5
        Me.lnk_LogoTallozas.TabStop = True
        Me.lnk_LogoTallozas.Text = "Tallózás..."
        Me.lnk_LogoTorles.AutoSize = True
        Me.lnk_LogoTorles.Location = New System.Drawing.Point(500, 186)
        Me.lnk_LogoTorles.Name = "lnk_LogoTorles"
        Me.lnk_LogoTorles.TabIndex = 6
        Me.lnk_LogoTorles.TabStop = True
        Me.lnk_LogoTorles.Text = "Törlés"
        '
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(351, 372)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 3
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Rendben.Location = New System.Drawing.Point(487, 372)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 2
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.ErrorProvider1.ContainerControl = Me
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(632, 432)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_F_Beallitasok_PenztargepAdatlap"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pénztárgép adatlap"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.pct_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_PenztargepNeve As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmb_Raktar As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_Arkategoria As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_PosNyomtato_AzonostetelekOsszevonasa As System.Windows.Forms.CheckBox
    Friend WithEvents chk_NeNyomtassonVonalkodotAzOsszesitoVegere As System.Windows.Forms.CheckBox
    Friend WithEvents chk_NeNyomtassonSemmilyenLogot As System.Windows.Forms.CheckBox
    Friend WithEvents chk_CsakIgenyEsetenNyomtasson As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_PosNyomtato_Zaroszoveg As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pct_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents lnk_LogoTallozas As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk_LogoTorles As System.Windows.Forms.LinkLabel
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
