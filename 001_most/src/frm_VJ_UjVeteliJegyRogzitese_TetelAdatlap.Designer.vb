<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_VJ_UjVeteliJegyRogzitese_TetelAdatlap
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
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txt_Mertekegyseg = New System.Windows.Forms.TextBox()
        Me.nud_NettoVeteliEgysegarErtek = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_TetelMegjegyzes = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_Penznem = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nud_NettoVeteliEgysegar = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nud_Mennyiseg = New System.Windows.Forms.NumericUpDown()
        Me.usrcmb_Tetel = New most.usr_ComboKeresovel()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.nud_NettoVeteliEgysegarErtek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_NettoVeteliEgysegar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Mennyiseg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(271, 408)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 16)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "ESC"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(407, 408)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 16)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "ENTER"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(263, 360)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(137, 48)
        Me.cmd_Megsem.TabIndex = 50
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(407, 360)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(136, 48)
        Me.cmd_Rendben.TabIndex = 51
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txt_Mertekegyseg)
        Me.GroupBox1.Controls.Add(Me.nud_NettoVeteliEgysegarErtek)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txt_TetelMegjegyzes)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt_Penznem)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nud_NettoVeteliEgysegar)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.nud_Mennyiseg)
        Me.GroupBox1.Controls.Add(Me.usrcmb_Tetel)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(535, 336)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'txt_Mertekegyseg
        '
        Me.txt_Mertekegyseg.Location = New System.Drawing.Point(208, 104)
        Me.txt_Mertekegyseg.Name = "txt_Mertekegyseg"
        Me.txt_Mertekegyseg.ReadOnly = True
        Me.txt_Mertekegyseg.Size = New System.Drawing.Size(176, 20)
        Me.txt_Mertekegyseg.TabIndex = 10
        Me.txt_Mertekegyseg.TabStop = False
        '
        'nud_NettoVeteliEgysegarErtek
        '
        Me.nud_NettoVeteliEgysegarErtek.Location = New System.Drawing.Point(208, 160)
        Me.nud_NettoVeteliEgysegarErtek.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_NettoVeteliEgysegarErtek.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_NettoVeteliEgysegarErtek.Name = "nud_NettoVeteliEgysegarErtek"
        Me.nud_NettoVeteliEgysegarErtek.ReadOnly = True
        Me.nud_NettoVeteliEgysegarErtek.Size = New System.Drawing.Size(176, 20)
        Me.nud_NettoVeteliEgysegarErtek.TabIndex = 9
        Me.nud_NettoVeteliEgysegarErtek.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(208, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Nettó vételi érték:"
        '
        'txt_TetelMegjegyzes
        '
        Me.txt_TetelMegjegyzes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_TetelMegjegyzes.Location = New System.Drawing.Point(16, 216)
        Me.txt_TetelMegjegyzes.MaxLength = 100
        Me.txt_TetelMegjegyzes.Multiline = True
        Me.txt_TetelMegjegyzes.Name = "txt_TetelMegjegyzes"
        Me.txt_TetelMegjegyzes.Size = New System.Drawing.Size(504, 96)
        Me.txt_TetelMegjegyzes.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Tétel megjegyzés:"
        '
        'txt_Penznem
        '
        Me.txt_Penznem.Location = New System.Drawing.Point(400, 160)
        Me.txt_Penznem.Name = "txt_Penznem"
        Me.txt_Penznem.ReadOnly = True
        Me.txt_Penznem.Size = New System.Drawing.Size(64, 20)
        Me.txt_Penznem.TabIndex = 5
        Me.txt_Penznem.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Nettó vételi egységár:"
        '
        'nud_NettoVeteliEgysegar
        '
        Me.nud_NettoVeteliEgysegar.Location = New System.Drawing.Point(16, 160)
        Me.nud_NettoVeteliEgysegar.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_NettoVeteliEgysegar.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_NettoVeteliEgysegar.Name = "nud_NettoVeteliEgysegar"
        Me.nud_NettoVeteliEgysegar.Size = New System.Drawing.Size(176, 20)
        Me.nud_NettoVeteliEgysegar.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Mennyiség:"
        '
        'nud_Mennyiseg
        '
        Me.nud_Mennyiseg.Location = New System.Drawing.Point(16, 104)
        Me.nud_Mennyiseg.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_Mennyiseg.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_Mennyiseg.Name = "nud_Mennyiseg"
        Me.nud_Mennyiseg.Size = New System.Drawing.Size(176, 20)
        Me.nud_Mennyiseg.TabIndex = 1
        '
        'usrcmb_Tetel
        '
        Me.usrcmb_Tetel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.usrcmb_Tetel.Caption = "Kiválaszt:"
        Me.usrcmb_Tetel.FelvitelMegengedett = True
        Me.usrcmb_Tetel.Kotelezo = True
        Me.usrcmb_Tetel.Location = New System.Drawing.Point(16, 24)
        Me.usrcmb_Tetel.ModositasMegengedett = False
        Me.usrcmb_Tetel.Name = "usrcmb_Tetel"
        Me.usrcmb_Tetel.SelectedValue = 0
        Me.usrcmb_Tetel.Size = New System.Drawing.Size(504, 48)
        Me.usrcmb_Tetel.TabIndex = 0
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_VJ_UjVeteliJegyRogzitese_TetelAdatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(552, 434)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Name = "frm_VJ_UjVeteliJegyRogzitese_TetelAdatlap"
        Me.Text = "frm_VJ_UjVeteliJegyRogzitese_TetelAdatlap"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nud_NettoVeteliEgysegarErtek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_NettoVeteliEgysegar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Mennyiseg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents usrcmb_Tetel As usr_ComboKeresovel
    Friend WithEvents nud_NettoVeteliEgysegarErtek As NumericUpDown
    Friend WithEvents Label4 As Label
    Friend WithEvents txt_TetelMegjegyzes As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_Penznem As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents nud_NettoVeteliEgysegar As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents nud_Mennyiseg As NumericUpDown
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents txt_Mertekegyseg As TextBox
End Class
