<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_R_Keszlet_MennyisegModositasa_Adatlap_2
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
        Me.lbl_EddigiKeszlet = New System.Windows.Forms.Label()
        Me.txt_EddigiKeszlet = New System.Windows.Forms.TextBox()
        Me.txt_Mertekegyseg = New System.Windows.Forms.TextBox()
        Me.lbl_KeszletMennyiseg = New System.Windows.Forms.Label()
        Me.nud_KeszletMennyiseg = New System.Windows.Forms.NumericUpDown()
        Me.lbl_NettoEgysegar = New System.Windows.Forms.Label()
        Me.nud_NettoEgysegar = New System.Windows.Forms.NumericUpDown()
        Me.txt_Penznem = New System.Windows.Forms.TextBox()
        Me.lbl_BruttoEgysegar = New System.Windows.Forms.Label()
        Me.nud_BruttoEgysegar = New System.Windows.Forms.NumericUpDown()
        Me.txt_AfaNeve = New System.Windows.Forms.TextBox()
        Me.lbl_Felhasznalo = New System.Windows.Forms.Label()
        Me.cmb_Felhasznalo = New System.Windows.Forms.ComboBox()
        Me.lbl_Megjegyzes = New System.Windows.Forms.Label()
        Me.cmb_Megjegyzes = New System.Windows.Forms.ComboBox()
        Me.chk_KeszletSorTorlese = New System.Windows.Forms.CheckBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.nud_KeszletMennyiseg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_NettoEgysegar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BruttoEgysegar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_EddigiKeszlet
        '
        Me.lbl_EddigiKeszlet.AutoSize = True
        Me.lbl_EddigiKeszlet.Location = New System.Drawing.Point(12, 15)
        Me.lbl_EddigiKeszlet.Name = "lbl_EddigiKeszlet"
        Me.lbl_EddigiKeszlet.Size = New System.Drawing.Size(100, 13)
        Me.lbl_EddigiKeszlet.TabIndex = 0
        Me.lbl_EddigiKeszlet.Text = "Jelenlegi készlet:"
        '
        'txt_EddigiKeszlet
        '
        Me.txt_EddigiKeszlet.ReadOnly = True
        Me.txt_EddigiKeszlet.TabStop = False
        Me.txt_EddigiKeszlet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_EddigiKeszlet.Location = New System.Drawing.Point(160, 12)
        Me.txt_EddigiKeszlet.Name = "txt_EddigiKeszlet"
        Me.txt_EddigiKeszlet.Size = New System.Drawing.Size(130, 20)
        Me.txt_EddigiKeszlet.TabIndex = 1
        '
        'txt_Mertekegyseg
        '
        Me.txt_Mertekegyseg.ReadOnly = True
        Me.txt_Mertekegyseg.TabStop = False
        Me.txt_Mertekegyseg.Location = New System.Drawing.Point(300, 12)
        Me.txt_Mertekegyseg.Name = "txt_Mertekegyseg"
        Me.txt_Mertekegyseg.Size = New System.Drawing.Size(60, 20)
        Me.txt_Mertekegyseg.TabIndex = 2
        '
        'lbl_KeszletMennyiseg
        '
        Me.lbl_KeszletMennyiseg.AutoSize = True
        Me.lbl_KeszletMennyiseg.Location = New System.Drawing.Point(12, 44)
        Me.lbl_KeszletMennyiseg.Name = "lbl_KeszletMennyiseg"
        Me.lbl_KeszletMennyiseg.Size = New System.Drawing.Size(100, 13)
        Me.lbl_KeszletMennyiseg.TabIndex = 3
        Me.lbl_KeszletMennyiseg.Text = "Új készlet mennyiség:"
        '
        'nud_KeszletMennyiseg
        '
        Me.nud_KeszletMennyiseg.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nud_KeszletMennyiseg.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nud_KeszletMennyiseg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_KeszletMennyiseg.ThousandsSeparator = True
        Me.nud_KeszletMennyiseg.Location = New System.Drawing.Point(160, 41)
        Me.nud_KeszletMennyiseg.Name = "nud_KeszletMennyiseg"
        Me.nud_KeszletMennyiseg.Size = New System.Drawing.Size(130, 20)
        Me.nud_KeszletMennyiseg.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.nud_KeszletMennyiseg, "A tétel helyes készlete ebben a raktárban; a különbözet készletmozgásként rögzül.")
        '
        'lbl_NettoEgysegar
        '
        Me.lbl_NettoEgysegar.AutoSize = True
        Me.lbl_NettoEgysegar.Location = New System.Drawing.Point(12, 76)
        Me.lbl_NettoEgysegar.Name = "lbl_NettoEgysegar"
        Me.lbl_NettoEgysegar.Size = New System.Drawing.Size(100, 13)
        Me.lbl_NettoEgysegar.TabIndex = 5
        Me.lbl_NettoEgysegar.Text = "Nettó egységár:"
        '
        'nud_NettoEgysegar
        '
        Me.nud_NettoEgysegar.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_NettoEgysegar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_NettoEgysegar.ThousandsSeparator = True
        Me.nud_NettoEgysegar.Location = New System.Drawing.Point(160, 73)
        Me.nud_NettoEgysegar.Name = "nud_NettoEgysegar"
        Me.nud_NettoEgysegar.Size = New System.Drawing.Size(130, 20)
        Me.nud_NettoEgysegar.TabIndex = 6
        '
        'txt_Penznem
        '
        Me.txt_Penznem.ReadOnly = True
        Me.txt_Penznem.TabStop = False
        Me.txt_Penznem.Location = New System.Drawing.Point(300, 73)
        Me.txt_Penznem.Name = "txt_Penznem"
        Me.txt_Penznem.Size = New System.Drawing.Size(60, 20)
        Me.txt_Penznem.TabIndex = 7
        '
        'lbl_BruttoEgysegar
        '
        Me.lbl_BruttoEgysegar.AutoSize = True
        Me.lbl_BruttoEgysegar.Location = New System.Drawing.Point(12, 105)
        Me.lbl_BruttoEgysegar.Name = "lbl_BruttoEgysegar"
        Me.lbl_BruttoEgysegar.Size = New System.Drawing.Size(100, 13)
        Me.lbl_BruttoEgysegar.TabIndex = 8
        Me.lbl_BruttoEgysegar.Text = "Bruttó egységár:"
        '
        'nud_BruttoEgysegar
        '
        Me.nud_BruttoEgysegar.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_BruttoEgysegar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_BruttoEgysegar.ThousandsSeparator = True
        Me.nud_BruttoEgysegar.Location = New System.Drawing.Point(160, 102)
        Me.nud_BruttoEgysegar.Name = "nud_BruttoEgysegar"
        Me.nud_BruttoEgysegar.Size = New System.Drawing.Size(130, 20)
        Me.nud_BruttoEgysegar.TabIndex = 9
        '
        'txt_AfaNeve
        '
        Me.txt_AfaNeve.ReadOnly = True
        Me.txt_AfaNeve.TabStop = False
        Me.txt_AfaNeve.Location = New System.Drawing.Point(300, 102)
        Me.txt_AfaNeve.Name = "txt_AfaNeve"
        Me.txt_AfaNeve.Size = New System.Drawing.Size(60, 20)
        Me.txt_AfaNeve.TabIndex = 10
        '
        'lbl_Felhasznalo
        '
        Me.lbl_Felhasznalo.AutoSize = True
        Me.lbl_Felhasznalo.Location = New System.Drawing.Point(12, 137)
        Me.lbl_Felhasznalo.Name = "lbl_Felhasznalo"
        Me.lbl_Felhasznalo.Size = New System.Drawing.Size(100, 13)
        Me.lbl_Felhasznalo.TabIndex = 11
        Me.lbl_Felhasznalo.Text = "Kapcsolódó felhasználó:"
        '
        'cmb_Felhasznalo
        '
        Me.cmb_Felhasznalo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Felhasznalo.Location = New System.Drawing.Point(160, 134)
        Me.cmb_Felhasznalo.Name = "cmb_Felhasznalo"
        Me.cmb_Felhasznalo.Size = New System.Drawing.Size(345, 21)
        Me.cmb_Felhasznalo.TabIndex = 12
        '
        'lbl_Megjegyzes
        '
        Me.lbl_Megjegyzes.AutoSize = True
        Me.lbl_Megjegyzes.Location = New System.Drawing.Point(12, 166)
        Me.lbl_Megjegyzes.Name = "lbl_Megjegyzes"
        Me.lbl_Megjegyzes.Size = New System.Drawing.Size(100, 13)
        Me.lbl_Megjegyzes.TabIndex = 13
        Me.lbl_Megjegyzes.Text = "Megjegyzés:"
        '
        'cmb_Megjegyzes
        '
        Me.cmb_Megjegyzes.MaxLength = 200
        Me.cmb_Megjegyzes.Location = New System.Drawing.Point(160, 163)
        Me.cmb_Megjegyzes.Name = "cmb_Megjegyzes"
        Me.cmb_Megjegyzes.Size = New System.Drawing.Size(345, 21)
        Me.cmb_Megjegyzes.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.cmb_Megjegyzes, "A módosítás oka (például leltár, selejtezés); a raktárbizonylat megjegyzésébe kerül.")
        '
        'chk_KeszletSorTorlese
        '
        Me.chk_KeszletSorTorlese.AutoSize = True
        Me.chk_KeszletSorTorlese.Location = New System.Drawing.Point(160, 195)
        Me.chk_KeszletSorTorlese.Name = "chk_KeszletSorTorlese"
        Me.chk_KeszletSorTorlese.Size = New System.Drawing.Size(250, 17)
        Me.chk_KeszletSorTorlese.TabIndex = 15
        Me.chk_KeszletSorTorlese.Text = "A készletsor törlése"
        Me.ToolTip1.SetToolTip(Me.chk_KeszletSorTorlese, "A módosítás után a készletsor törlődik a raktárkészletből.")
        Me.chk_KeszletSorTorlese.UseVisualStyleBackColor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(238, 270)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 16
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(379, 270)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 17
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_R_Keszlet_MennyisegModositasa_Adatlap_2
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(520, 330)
        Me.Controls.Add(Me.lbl_EddigiKeszlet)
        Me.Controls.Add(Me.txt_EddigiKeszlet)
        Me.Controls.Add(Me.txt_Mertekegyseg)
        Me.Controls.Add(Me.lbl_KeszletMennyiseg)
        Me.Controls.Add(Me.nud_KeszletMennyiseg)
        Me.Controls.Add(Me.lbl_NettoEgysegar)
        Me.Controls.Add(Me.nud_NettoEgysegar)
        Me.Controls.Add(Me.txt_Penznem)
        Me.Controls.Add(Me.lbl_BruttoEgysegar)
        Me.Controls.Add(Me.nud_BruttoEgysegar)
        Me.Controls.Add(Me.txt_AfaNeve)
        Me.Controls.Add(Me.lbl_Felhasznalo)
        Me.Controls.Add(Me.cmb_Felhasznalo)
        Me.Controls.Add(Me.lbl_Megjegyzes)
        Me.Controls.Add(Me.cmb_Megjegyzes)
        Me.Controls.Add(Me.chk_KeszletSorTorlese)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Name = "frm_R_Keszlet_MennyisegModositasa_Adatlap_2"
        Me.Text = "frm_R_Keszlet_MennyisegModositasa_Adatlap_2"
        CType(Me.nud_KeszletMennyiseg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_NettoEgysegar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BruttoEgysegar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_EddigiKeszlet As System.Windows.Forms.Label
    Friend WithEvents txt_EddigiKeszlet As System.Windows.Forms.TextBox
    Friend WithEvents txt_Mertekegyseg As System.Windows.Forms.TextBox
    Friend WithEvents lbl_KeszletMennyiseg As System.Windows.Forms.Label
    Friend WithEvents nud_KeszletMennyiseg As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_NettoEgysegar As System.Windows.Forms.Label
    Friend WithEvents nud_NettoEgysegar As System.Windows.Forms.NumericUpDown
    Friend WithEvents txt_Penznem As System.Windows.Forms.TextBox
    Friend WithEvents lbl_BruttoEgysegar As System.Windows.Forms.Label
    Friend WithEvents nud_BruttoEgysegar As System.Windows.Forms.NumericUpDown
    Friend WithEvents txt_AfaNeve As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Felhasznalo As System.Windows.Forms.Label
    Friend WithEvents cmb_Felhasznalo As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Megjegyzes As System.Windows.Forms.Label
    Friend WithEvents cmb_Megjegyzes As System.Windows.Forms.ComboBox
    Friend WithEvents chk_KeszletSorTorlese As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
