<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_cssz_Valtozotetelek_Adatlap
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmb_AfaKulcs = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_Megjegyzes = New System.Windows.Forms.TextBox()
        Me.nud_BruttoEgysegar = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nud_nettoEgysegar = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Mertekegyseg = New System.Windows.Forms.TextBox()
        Me.nud_Mennyiseg = New System.Windows.Forms.NumericUpDown()
        Me.lbl_Mennyiseg = New System.Windows.Forms.Label()
        Me.UsrCmb_Tetel = New most.usr_ComboKeresovel()
        Me.UsrCmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.nud_BruttoEgysegar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_nettoEgysegar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Mennyiseg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(523, 552)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(659, 552)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "ENTER"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(523, 504)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 38
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(659, 504)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 39
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cmb_AfaKulcs)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txt_Megjegyzes)
        Me.GroupBox1.Controls.Add(Me.nud_BruttoEgysegar)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.nud_nettoEgysegar)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_Mertekegyseg)
        Me.GroupBox1.Controls.Add(Me.nud_Mennyiseg)
        Me.GroupBox1.Controls.Add(Me.lbl_Mennyiseg)
        Me.GroupBox1.Controls.Add(Me.UsrCmb_Tetel)
        Me.GroupBox1.Controls.Add(Me.UsrCmb_Ugyfel)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(774, 477)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 241)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "ÁFA kulcs:"
        '
        'cmb_AfaKulcs
        '
        Me.cmb_AfaKulcs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_AfaKulcs.FormattingEnabled = True
        Me.cmb_AfaKulcs.Location = New System.Drawing.Point(19, 257)
        Me.cmb_AfaKulcs.Name = "cmb_AfaKulcs"
        Me.cmb_AfaKulcs.Size = New System.Drawing.Size(211, 21)
        Me.cmb_AfaKulcs.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 344)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(263, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Megjegyzés (a számlatétel mellett kinyomtatásra kerül):"
        '
        'txt_Megjegyzes
        '
        Me.txt_Megjegyzes.Location = New System.Drawing.Point(19, 360)
        Me.txt_Megjegyzes.MaxLength = 250
        Me.txt_Megjegyzes.Multiline = True
        Me.txt_Megjegyzes.Name = "txt_Megjegyzes"
        Me.txt_Megjegyzes.Size = New System.Drawing.Size(488, 64)
        Me.txt_Megjegyzes.TabIndex = 9
        '
        'nud_BruttoEgysegar
        '
        Me.nud_BruttoEgysegar.DecimalPlaces = 2
        Me.nud_BruttoEgysegar.Location = New System.Drawing.Point(19, 310)
        Me.nud_BruttoEgysegar.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_BruttoEgysegar.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_BruttoEgysegar.Name = "nud_BruttoEgysegar"
        Me.nud_BruttoEgysegar.Size = New System.Drawing.Size(211, 20)
        Me.nud_BruttoEgysegar.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 294)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Bruttó egységár:"
        '
        'nud_nettoEgysegar
        '
        Me.nud_nettoEgysegar.DecimalPlaces = 2
        Me.nud_nettoEgysegar.Location = New System.Drawing.Point(19, 209)
        Me.nud_nettoEgysegar.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_nettoEgysegar.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_nettoEgysegar.Name = "nud_nettoEgysegar"
        Me.nud_nettoEgysegar.Size = New System.Drawing.Size(211, 20)
        Me.nud_nettoEgysegar.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 193)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Nettó egységár:"
        '
        'txt_Mertekegyseg
        '
        Me.txt_Mertekegyseg.Location = New System.Drawing.Point(236, 160)
        Me.txt_Mertekegyseg.Name = "txt_Mertekegyseg"
        Me.txt_Mertekegyseg.ReadOnly = True
        Me.txt_Mertekegyseg.Size = New System.Drawing.Size(62, 20)
        Me.txt_Mertekegyseg.TabIndex = 4
        '
        'nud_Mennyiseg
        '
        Me.nud_Mennyiseg.DecimalPlaces = 2
        Me.nud_Mennyiseg.Location = New System.Drawing.Point(19, 160)
        Me.nud_Mennyiseg.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_Mennyiseg.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_Mennyiseg.Name = "nud_Mennyiseg"
        Me.nud_Mennyiseg.Size = New System.Drawing.Size(211, 20)
        Me.nud_Mennyiseg.TabIndex = 3
        '
        'lbl_Mennyiseg
        '
        Me.lbl_Mennyiseg.AutoSize = True
        Me.lbl_Mennyiseg.Location = New System.Drawing.Point(16, 144)
        Me.lbl_Mennyiseg.Name = "lbl_Mennyiseg"
        Me.lbl_Mennyiseg.Size = New System.Drawing.Size(61, 13)
        Me.lbl_Mennyiseg.TabIndex = 2
        Me.lbl_Mennyiseg.Text = "Mennyiség:"
        '
        'UsrCmb_Tetel
        '
        Me.UsrCmb_Tetel.Caption = "Kiválaszt:"
        Me.UsrCmb_Tetel.FelvitelMegengedett = False
        Me.UsrCmb_Tetel.Kotelezo = False
        Me.UsrCmb_Tetel.Location = New System.Drawing.Point(19, 85)
        Me.UsrCmb_Tetel.ModositasMegengedett = False
        Me.UsrCmb_Tetel.Name = "UsrCmb_Tetel"
        Me.UsrCmb_Tetel.SelectedValue = 0
        Me.UsrCmb_Tetel.Size = New System.Drawing.Size(488, 47)
        Me.UsrCmb_Tetel.TabIndex = 1
        '
        'UsrCmb_Ugyfel
        '
        Me.UsrCmb_Ugyfel.Caption = "Kiválaszt:"
        Me.UsrCmb_Ugyfel.FelvitelMegengedett = False
        Me.UsrCmb_Ugyfel.Kotelezo = False
        Me.UsrCmb_Ugyfel.Location = New System.Drawing.Point(19, 32)
        Me.UsrCmb_Ugyfel.ModositasMegengedett = False
        Me.UsrCmb_Ugyfel.Name = "UsrCmb_Ugyfel"
        Me.UsrCmb_Ugyfel.SelectedValue = 0
        Me.UsrCmb_Ugyfel.Size = New System.Drawing.Size(488, 47)
        Me.UsrCmb_Ugyfel.TabIndex = 0
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_cssz_Valtozotetelek_Adatlap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 581)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Name = "frm_cssz_Valtozotetelek_Adatlap"
        Me.Text = "frm_cssz_Valtozotetelek_Adatlap"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nud_BruttoEgysegar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_nettoEgysegar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Mennyiseg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents UsrCmb_Ugyfel As usr_ComboKeresovel
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents UsrCmb_Tetel As usr_ComboKeresovel
    Friend WithEvents Label5 As Label
    Friend WithEvents txt_Megjegyzes As TextBox
    Friend WithEvents nud_BruttoEgysegar As NumericUpDown
    Friend WithEvents Label4 As Label
    Friend WithEvents nud_nettoEgysegar As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_Mertekegyseg As TextBox
    Friend WithEvents nud_Mennyiseg As NumericUpDown
    Friend WithEvents lbl_Mennyiseg As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents cmb_AfaKulcs As ComboBox
End Class
