<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_Ugyfel_Adatlap_NavOnlineSzamlaAdoszam_Adatlap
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
        Me.txt_UtolsoModositasDatuma = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbl_Hibas = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_SzamlazasiCim = New System.Windows.Forms.TextBox()
        Me.Usr_Info_label1 = New most.usr_Info_label()
        Me.txt_SzamlazasiNev = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_SzamlazasiIranyitoszam = New System.Windows.Forms.TextBox()
        Me.txt_SzamlazasiTelepules = New System.Windows.Forms.TextBox()
        Me.chk_LegyenEzBeallitva = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txt_EllenorzottAdoszam = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txt_EllenorzottAdoszam)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txt_UtolsoModositasDatuma)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lbl_Hibas)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_SzamlazasiCim)
        Me.GroupBox1.Controls.Add(Me.Usr_Info_label1)
        Me.GroupBox1.Controls.Add(Me.txt_SzamlazasiNev)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txt_SzamlazasiIranyitoszam)
        Me.GroupBox1.Controls.Add(Me.txt_SzamlazasiTelepules)
        Me.GroupBox1.Controls.Add(Me.chk_LegyenEzBeallitva)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(597, 429)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'txt_UtolsoModositasDatuma
        '
        Me.txt_UtolsoModositasDatuma.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_UtolsoModositasDatuma.Location = New System.Drawing.Point(19, 90)
        Me.txt_UtolsoModositasDatuma.Name = "txt_UtolsoModositasDatuma"
        Me.txt_UtolsoModositasDatuma.ReadOnly = True
        Me.txt_UtolsoModositasDatuma.Size = New System.Drawing.Size(551, 20)
        Me.txt_UtolsoModositasDatuma.TabIndex = 44
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(145, 13)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "Utolsó adatmóosítás dátuma:"
        '
        'lbl_Hibas
        '
        Me.lbl_Hibas.AutoSize = True
        Me.lbl_Hibas.BackColor = System.Drawing.Color.MistyRose
        Me.lbl_Hibas.Location = New System.Drawing.Point(19, 378)
        Me.lbl_Hibas.Name = "lbl_Hibas"
        Me.lbl_Hibas.Size = New System.Drawing.Size(353, 13)
        Me.lbl_Hibas.TabIndex = 42
        Me.lbl_Hibas.Text = "*Ezek a piros mezők eltérnek az ügyféltörzsben jelenleg megadott adattól."
        Me.lbl_Hibas.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 171)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Név:"
        '
        'txt_SzamlazasiCim
        '
        Me.txt_SzamlazasiCim.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_SzamlazasiCim.Location = New System.Drawing.Point(19, 314)
        Me.txt_SzamlazasiCim.Name = "txt_SzamlazasiCim"
        Me.txt_SzamlazasiCim.Size = New System.Drawing.Size(551, 20)
        Me.txt_SzamlazasiCim.TabIndex = 5
        '
        'Usr_Info_label1
        '
        Me.Usr_Info_label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_Info_label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usr_Info_label1.Location = New System.Drawing.Point(22, 19)
        Me.Usr_Info_label1.Name = "Usr_Info_label1"
        Me.Usr_Info_label1.Size = New System.Drawing.Size(554, 37)
        Me.Usr_Info_label1.Szoveg = "Az adószámhoz tartozó adatok a NAV rendszerében."
        Me.Usr_Info_label1.TabIndex = 0
        '
        'txt_SzamlazasiNev
        '
        Me.txt_SzamlazasiNev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_SzamlazasiNev.Location = New System.Drawing.Point(19, 187)
        Me.txt_SzamlazasiNev.Name = "txt_SzamlazasiNev"
        Me.txt_SzamlazasiNev.Size = New System.Drawing.Size(551, 20)
        Me.txt_SzamlazasiNev.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 299)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Cím:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 219)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Irányítószám:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 259)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Település:"
        '
        'txt_SzamlazasiIranyitoszam
        '
        Me.txt_SzamlazasiIranyitoszam.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_SzamlazasiIranyitoszam.Location = New System.Drawing.Point(19, 235)
        Me.txt_SzamlazasiIranyitoszam.Name = "txt_SzamlazasiIranyitoszam"
        Me.txt_SzamlazasiIranyitoszam.Size = New System.Drawing.Size(551, 20)
        Me.txt_SzamlazasiIranyitoszam.TabIndex = 3
        '
        'txt_SzamlazasiTelepules
        '
        Me.txt_SzamlazasiTelepules.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_SzamlazasiTelepules.Location = New System.Drawing.Point(19, 275)
        Me.txt_SzamlazasiTelepules.Name = "txt_SzamlazasiTelepules"
        Me.txt_SzamlazasiTelepules.Size = New System.Drawing.Size(551, 20)
        Me.txt_SzamlazasiTelepules.TabIndex = 4
        '
        'chk_LegyenEzBeallitva
        '
        Me.chk_LegyenEzBeallitva.AutoSize = True
        Me.chk_LegyenEzBeallitva.Location = New System.Drawing.Point(19, 347)
        Me.chk_LegyenEzBeallitva.Name = "chk_LegyenEzBeallitva"
        Me.chk_LegyenEzBeallitva.Size = New System.Drawing.Size(185, 17)
        Me.chk_LegyenEzBeallitva.TabIndex = 6
        Me.chk_LegyenEzBeallitva.Text = "Legyen ez az ügyféladat beállítva"
        Me.chk_LegyenEzBeallitva.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(344, 508)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "ESC"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(480, 508)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 16)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "ENTER"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(344, 461)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 1
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(480, 461)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 2
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'txt_EllenorzottAdoszam
        '
        Me.txt_EllenorzottAdoszam.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_EllenorzottAdoszam.Location = New System.Drawing.Point(19, 129)
        Me.txt_EllenorzottAdoszam.Name = "txt_EllenorzottAdoszam"
        Me.txt_EllenorzottAdoszam.ReadOnly = True
        Me.txt_EllenorzottAdoszam.Size = New System.Drawing.Size(551, 20)
        Me.txt_EllenorzottAdoszam.TabIndex = 46
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(257, 13)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Ellenőrzött adóazonosító (adószám első 8 karaktere):"
        '
        'frm_t_Ugyfel_Adatlap_NavOnlineSzamlaAdoszam_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(621, 539)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_t_Ugyfel_Adatlap_NavOnlineSzamlaAdoszam_Adatlap"
        Me.ShowInTaskbar = False
        Me.Text = "frm_t_Ugyfel_Adatlap_NavOnlineSzamlaAdoszam"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_LegyenEzBeallitva As System.Windows.Forms.CheckBox
    Friend WithEvents txt_SzamlazasiTelepules As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_SzamlazasiIranyitoszam As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_SzamlazasiNev As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents Usr_Info_label1 As most.usr_Info_label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents txt_SzamlazasiCim As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_UtolsoModositasDatuma As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbl_Hibas As System.Windows.Forms.Label
    Friend WithEvents txt_EllenorzottAdoszam As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
