<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_UgyfelEgyediArak_Adatlap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_t_UgyfelEgyediArak_Adatlap))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.nud_TT_AfaKulcs = New System.Windows.Forms.NumericUpDown()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.nud_TT_brutto = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nud_TT_netto = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_TT_Penznem = New System.Windows.Forms.TextBox()
        Me.lbl_UfPenznem = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmb_Penznem = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nud_BruttoEgysegar = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nud_NettoEgysegar = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtp_Ig = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtp_Tol = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Usrcmb_Tetel = New most.usr_ComboKeresovel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nud_TT_AfaKulcs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_TT_brutto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_TT_netto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BruttoEgysegar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_NettoEgysegar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(568, 319)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.nud_TT_AfaKulcs)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.nud_TT_brutto)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.nud_TT_netto)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.txt_TT_Penznem)
        Me.TabPage1.Controls.Add(Me.lbl_UfPenznem)
        Me.TabPage1.Controls.Add(Me.Usrcmb_Tetel)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.cmb_Penznem)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.nud_BruttoEgysegar)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.nud_NettoEgysegar)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.dtp_Ig)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.dtp_Tol)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(560, 293)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'nud_TT_AfaKulcs
        '
        Me.nud_TT_AfaKulcs.DecimalPlaces = 2
        Me.nud_TT_AfaKulcs.Enabled = False
        Me.nud_TT_AfaKulcs.Location = New System.Drawing.Point(176, 88)
        Me.nud_TT_AfaKulcs.Name = "nud_TT_AfaKulcs"
        Me.nud_TT_AfaKulcs.ReadOnly = True
        Me.nud_TT_AfaKulcs.Size = New System.Drawing.Size(144, 20)
        Me.nud_TT_AfaKulcs.TabIndex = 3
        Me.nud_TT_AfaKulcs.TabStop = False
        Me.ToolTip1.SetToolTip(Me.nud_TT_AfaKulcs, "A tételek és szolgáltatástörzsben a tételre beállított ÁFA kulcsa.")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.Location = New System.Drawing.Point(24, 120)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(512, 8)
        Me.Panel1.TabIndex = 20
        '
        'nud_TT_brutto
        '
        Me.nud_TT_brutto.DecimalPlaces = 2
        Me.nud_TT_brutto.Location = New System.Drawing.Point(328, 88)
        Me.nud_TT_brutto.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_TT_brutto.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_TT_brutto.Name = "nud_TT_brutto"
        Me.nud_TT_brutto.ReadOnly = True
        Me.nud_TT_brutto.Size = New System.Drawing.Size(144, 20)
        Me.nud_TT_brutto.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.nud_TT_brutto, "Tételtörzsben beállított bruttó egységár.")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.Location = New System.Drawing.Point(296, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Bruttó egységár:"
        Me.ToolTip1.SetToolTip(Me.Label11, "Tételtörzsben beállított bruttó egységár.")
        '
        'nud_TT_netto
        '
        Me.nud_TT_netto.DecimalPlaces = 2
        Me.nud_TT_netto.Location = New System.Drawing.Point(24, 88)
        Me.nud_TT_netto.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_TT_netto.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_TT_netto.Name = "nud_TT_netto"
        Me.nud_TT_netto.ReadOnly = True
        Me.nud_TT_netto.Size = New System.Drawing.Size(144, 20)
        Me.nud_TT_netto.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.nud_TT_netto, "Tételtörzsben beállított nettó egységár.")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.Location = New System.Drawing.Point(24, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 13)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Nettó egységár:"
        Me.ToolTip1.SetToolTip(Me.Label12, "Tételtörzsben beállított nettó egységár.")
        '
        'txt_TT_Penznem
        '
        Me.txt_TT_Penznem.Location = New System.Drawing.Point(480, 88)
        Me.txt_TT_Penznem.Name = "txt_TT_Penznem"
        Me.txt_TT_Penznem.ReadOnly = True
        Me.txt_TT_Penznem.Size = New System.Drawing.Size(56, 20)
        Me.txt_TT_Penznem.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.txt_TT_Penznem, "Tételtörzsben beállított pénznem.")
        '
        'lbl_UfPenznem
        '
        Me.lbl_UfPenznem.AutoSize = True
        Me.lbl_UfPenznem.Location = New System.Drawing.Point(480, 72)
        Me.lbl_UfPenznem.Name = "lbl_UfPenznem"
        Me.lbl_UfPenznem.Size = New System.Drawing.Size(54, 13)
        Me.lbl_UfPenznem.TabIndex = 14
        Me.lbl_UfPenznem.Text = "Pénznem:"
        Me.ToolTip1.SetToolTip(Me.lbl_UfPenznem, "Tételtörzsben beállított pénznem.")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 248)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(0, 13)
        Me.Label10.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(176, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "ÁFA kulcs:"
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Location = New System.Drawing.Point(24, 184)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(521, 48)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'cmb_Penznem
        '
        Me.cmb_Penznem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Penznem.FormattingEnabled = True
        Me.cmb_Penznem.Location = New System.Drawing.Point(328, 248)
        Me.cmb_Penznem.Name = "cmb_Penznem"
        Me.cmb_Penznem.Size = New System.Drawing.Size(56, 21)
        Me.cmb_Penznem.TabIndex = 6
        Me.cmb_Penznem.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmb_Penznem, "Egyedi ár pénzneme.")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(328, 232)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Pénznem:"
        Me.ToolTip1.SetToolTip(Me.Label7, "Tétel tételtörzsben beállított pénzneme.")
        '
        'nud_BruttoEgysegar
        '
        Me.nud_BruttoEgysegar.DecimalPlaces = 2
        Me.nud_BruttoEgysegar.Location = New System.Drawing.Point(176, 248)
        Me.nud_BruttoEgysegar.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_BruttoEgysegar.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_BruttoEgysegar.Name = "nud_BruttoEgysegar"
        Me.nud_BruttoEgysegar.Size = New System.Drawing.Size(144, 20)
        Me.nud_BruttoEgysegar.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(176, 232)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Bruttó egységár:"
        '
        'nud_NettoEgysegar
        '
        Me.nud_NettoEgysegar.DecimalPlaces = 2
        Me.nud_NettoEgysegar.Location = New System.Drawing.Point(24, 248)
        Me.nud_NettoEgysegar.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_NettoEgysegar.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_NettoEgysegar.Name = "nud_NettoEgysegar"
        Me.nud_NettoEgysegar.Size = New System.Drawing.Size(144, 20)
        Me.nud_NettoEgysegar.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 232)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Nettó egységár:"
        '
        'dtp_Ig
        '
        Me.dtp_Ig.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_Ig.Location = New System.Drawing.Point(176, 160)
        Me.dtp_Ig.Name = "dtp_Ig"
        Me.dtp_Ig.Size = New System.Drawing.Size(144, 20)
        Me.dtp_Ig.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(176, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Érvényesség vége:"
        '
        'dtp_Tol
        '
        Me.dtp_Tol.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_Tol.Location = New System.Drawing.Point(24, 160)
        Me.dtp_Tol.Name = "dtp_Tol"
        Me.dtp_Tol.Size = New System.Drawing.Size(144, 20)
        Me.dtp_Tol.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Érvényesség kezdete:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(316, 399)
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
        Me.Label1.Location = New System.Drawing.Point(452, 399)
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
        Me.cmd_Megsem.Location = New System.Drawing.Point(316, 351)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 1
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(452, 351)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 2
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 1
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Usrcmb_Tetel
        '
        Me.Usrcmb_Tetel.Caption = "Kiválaszt:"
        Me.Usrcmb_Tetel.FelvitelMegengedett = True
        Me.Usrcmb_Tetel.Kotelezo = False
        Me.Usrcmb_Tetel.Location = New System.Drawing.Point(24, 24)
        Me.Usrcmb_Tetel.ModositasMegengedett = False
        Me.Usrcmb_Tetel.Name = "Usrcmb_Tetel"
        Me.Usrcmb_Tetel.SelectedValue = 0
        Me.Usrcmb_Tetel.Size = New System.Drawing.Size(512, 40)
        Me.Usrcmb_Tetel.TabIndex = 0
        '
        'frm_t_UgyfelEgyediArak_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(596, 424)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_t_UgyfelEgyediArak_Adatlap"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm_t_UgyfelEgyediArak_Adatlap"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.nud_TT_AfaKulcs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_TT_brutto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_TT_netto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BruttoEgysegar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_NettoEgysegar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents cmb_Penznem As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nud_BruttoEgysegar As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nud_NettoEgysegar As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtp_Ig As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtp_Tol As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents nud_TT_AfaKulcs As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Usrcmb_Tetel As usr_ComboKeresovel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents nud_TT_brutto As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nud_TT_netto As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_TT_Penznem As System.Windows.Forms.TextBox
    Friend WithEvents lbl_UfPenznem As System.Windows.Forms.Label
End Class
