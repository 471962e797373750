<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_tura_ujbizonylat_tetelvalaszto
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
        Me.Usr_cmbTetel = New most.usr_ComboKeresovel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nud_Mennyiseg = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Mertekegyseg = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_Afa = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtp_LejaratiDatum = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nud_EgysegarNetto = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nud_EgysegarBrutto = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nud_OsszNettoErtek = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nud_OsszAfaErtek = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nud_OsszBruttoErtek = New System.Windows.Forms.NumericUpDown()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.nud_Mennyiseg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_EgysegarNetto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_EgysegarBrutto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_OsszNettoErtek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_OsszAfaErtek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_OsszBruttoErtek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Usr_cmbTetel
        '
        Me.Usr_cmbTetel.Location = New System.Drawing.Point(12, 12)
        Me.Usr_cmbTetel.Name = "Usr_cmbTetel"
        Me.Usr_cmbTetel.Size = New System.Drawing.Size(536, 44)
        Me.Usr_cmbTetel.Caption = "Tétel:"
        Me.Usr_cmbTetel.FelvitelMegengedett = False
        Me.Usr_cmbTetel.Kotelezo = True
        Me.Usr_cmbTetel.ModositasMegengedett = False
        Me.Usr_cmbTetel.SelectedValue = 0
        Me.Usr_cmbTetel.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Text = "Mennyiség:"
        '
        'nud_Mennyiseg
        '
        Me.nud_Mennyiseg.Location = New System.Drawing.Point(12, 84)
        Me.nud_Mennyiseg.Name = "nud_Mennyiseg"
        Me.nud_Mennyiseg.Size = New System.Drawing.Size(120, 20)
        Me.nud_Mennyiseg.DecimalPlaces = 2
        Me.nud_Mennyiseg.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nud_Mennyiseg.TabIndex = 1
        Me.nud_Mennyiseg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(148, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Mértékegység:"
        '
        'txt_Mertekegyseg
        '
        Me.txt_Mertekegyseg.Location = New System.Drawing.Point(148, 84)
        Me.txt_Mertekegyseg.Name = "txt_Mertekegyseg"
        Me.txt_Mertekegyseg.Size = New System.Drawing.Size(100, 20)
        Me.txt_Mertekegyseg.ReadOnly = True
        Me.txt_Mertekegyseg.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(264, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.AutoSize = True
        Me.Label3.Text = "ÁFA:"
        '
        'cmb_Afa
        '
        Me.cmb_Afa.Location = New System.Drawing.Point(264, 84)
        Me.cmb_Afa.Name = "cmb_Afa"
        Me.cmb_Afa.Size = New System.Drawing.Size(100, 21)
        Me.cmb_Afa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Afa.FormattingEnabled = True
        Me.cmb_Afa.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(380, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 13)
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Lejárati dátum:"
        '
        'dtp_LejaratiDatum
        '
        Me.dtp_LejaratiDatum.Location = New System.Drawing.Point(380, 84)
        Me.dtp_LejaratiDatum.Name = "dtp_LejaratiDatum"
        Me.dtp_LejaratiDatum.Size = New System.Drawing.Size(168, 20)
        Me.dtp_LejaratiDatum.Enabled = False
        Me.dtp_LejaratiDatum.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp_LejaratiDatum.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 13)
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Nettó egységár:"
        '
        'nud_EgysegarNetto
        '
        Me.nud_EgysegarNetto.Location = New System.Drawing.Point(12, 136)
        Me.nud_EgysegarNetto.Name = "nud_EgysegarNetto"
        Me.nud_EgysegarNetto.Size = New System.Drawing.Size(140, 20)
        Me.nud_EgysegarNetto.DecimalPlaces = 2
        Me.nud_EgysegarNetto.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nud_EgysegarNetto.TabIndex = 4
        Me.nud_EgysegarNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(168, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 13)
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Bruttó egységár:"
        '
        'nud_EgysegarBrutto
        '
        Me.nud_EgysegarBrutto.Location = New System.Drawing.Point(168, 136)
        Me.nud_EgysegarBrutto.Name = "nud_EgysegarBrutto"
        Me.nud_EgysegarBrutto.Size = New System.Drawing.Size(140, 20)
        Me.nud_EgysegarBrutto.DecimalPlaces = 2
        Me.nud_EgysegarBrutto.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nud_EgysegarBrutto.TabIndex = 5
        Me.nud_EgysegarBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.nud_OsszNettoErtek)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.nud_OsszAfaErtek)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.nud_OsszBruttoErtek)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 176)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(536, 72)
        Me.GroupBox1.Text = "Összesen"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(140, 13)
        Me.Label7.AutoSize = True
        Me.Label7.Text = "Nettó érték:"
        '
        'nud_OsszNettoErtek
        '
        Me.nud_OsszNettoErtek.Location = New System.Drawing.Point(16, 36)
        Me.nud_OsszNettoErtek.Name = "nud_OsszNettoErtek"
        Me.nud_OsszNettoErtek.Size = New System.Drawing.Size(150, 20)
        Me.nud_OsszNettoErtek.DecimalPlaces = 2
        Me.nud_OsszNettoErtek.Enabled = False
        Me.nud_OsszNettoErtek.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_OsszNettoErtek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(184, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 13)
        Me.Label8.AutoSize = True
        Me.Label8.Text = "ÁFA érték:"
        '
        'nud_OsszAfaErtek
        '
        Me.nud_OsszAfaErtek.Location = New System.Drawing.Point(184, 36)
        Me.nud_OsszAfaErtek.Name = "nud_OsszAfaErtek"
        Me.nud_OsszAfaErtek.Size = New System.Drawing.Size(150, 20)
        Me.nud_OsszAfaErtek.DecimalPlaces = 2
        Me.nud_OsszAfaErtek.Enabled = False
        Me.nud_OsszAfaErtek.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_OsszAfaErtek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(352, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 13)
        Me.Label9.AutoSize = True
        Me.Label9.Text = "Bruttó érték:"
        '
        'nud_OsszBruttoErtek
        '
        Me.nud_OsszBruttoErtek.Location = New System.Drawing.Point(352, 36)
        Me.nud_OsszBruttoErtek.Name = "nud_OsszBruttoErtek"
        Me.nud_OsszBruttoErtek.Size = New System.Drawing.Size(150, 20)
        Me.nud_OsszBruttoErtek.DecimalPlaces = 2
        Me.nud_OsszBruttoErtek.Enabled = False
        Me.nud_OsszBruttoErtek.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_OsszBruttoErtek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Location = New System.Drawing.Point(284, 340)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.TabIndex = 7
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Location = New System.Drawing.Point(420, 340)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.TabIndex = 6
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_tura_ujbizonylat_tetelvalaszto
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.CancelButton = Me.cmd_Megsem
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(560, 400)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.nud_EgysegarBrutto)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.nud_EgysegarNetto)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dtp_LejaratiDatum)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmb_Afa)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_Mertekegyseg)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nud_Mennyiseg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Usr_cmbTetel)
        Me.Name = "frm_tura_ujbizonylat_tetelvalaszto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tétel kiválasztása"
        CType(Me.nud_Mennyiseg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_EgysegarNetto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_EgysegarBrutto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_OsszNettoErtek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_OsszAfaErtek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_OsszBruttoErtek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Usr_cmbTetel As usr_ComboKeresovel
    Friend WithEvents Label1 As Label
    Friend WithEvents nud_Mennyiseg As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_Mertekegyseg As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmb_Afa As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents dtp_LejaratiDatum As DateTimePicker
    Friend WithEvents Label5 As Label
    Friend WithEvents nud_EgysegarNetto As NumericUpDown
    Friend WithEvents Label6 As Label
    Friend WithEvents nud_EgysegarBrutto As NumericUpDown
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label7 As Label
    Friend WithEvents nud_OsszNettoErtek As NumericUpDown
    Friend WithEvents Label8 As Label
    Friend WithEvents nud_OsszAfaErtek As NumericUpDown
    Friend WithEvents Label9 As Label
    Friend WithEvents nud_OsszBruttoErtek As NumericUpDown
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents ToolTip1 As ToolTip
End Class
