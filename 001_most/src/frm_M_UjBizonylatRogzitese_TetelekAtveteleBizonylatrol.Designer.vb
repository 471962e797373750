<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_M_UjBizonylatRogzitese_TetelekAtveteleBizonylatrol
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_M_UjBizonylatRogzitese_TetelekAtveteleBizonylatrol))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Usr_datagridview1 = New Most.usr_datagridview()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_NegatívMennyisegeketIs = New System.Windows.Forms.CheckBox()
        Me.chk_SzallitasiCimeketIsnezze = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chk_MarAtvetteketIsMutassa = New System.Windows.Forms.CheckBox()
        Me.cmb_BizonylatTipus = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_Ugyfel = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.cmd_Torol = New System.Windows.Forms.Button()
        Me.cmb_tetelekUjAfaKulcsa = New System.Windows.Forms.ComboBox()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chk_TetelekUjAfaKulcsa = New System.Windows.Forms.CheckBox()
        Me.cmb_DatumMezoNeve = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Usr_DatumTolIg1 = New Most.usr_DatumTolIg()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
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
        Me.TabControl1.Size = New System.Drawing.Size(1140, 477)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.UseWaitCursor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Usr_datagridview1)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1132, 451)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.UseWaitCursor = True
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(16, 416)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1095, 32)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "A bejelelölt tételsorok kerülnek át a készülő új bizonylatra, Sorok kijelölése a s" &
    "orfejlécre kattintva lehetséges. A CTRL billentyű lenyomásával több sor is bejelö" &
    "lhető egyesével."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.UseWaitCursor = True
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(16, 160)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1097, 248)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = False
        Me.Usr_datagridview1.UseWaitCursor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Usr_DatumTolIg1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.cmb_DatumMezoNeve)
        Me.GroupBox1.Controls.Add(Me.chk_NegatívMennyisegeketIs)
        Me.GroupBox1.Controls.Add(Me.chk_SzallitasiCimeketIsnezze)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.chk_MarAtvetteketIsMutassa)
        Me.GroupBox1.Controls.Add(Me.cmb_BizonylatTipus)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmb_Ugyfel)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1100, 136)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        Me.GroupBox1.UseWaitCursor = True
        '
        'chk_NegatívMennyisegeketIs
        '
        Me.chk_NegatívMennyisegeketIs.AutoSize = True
        Me.chk_NegatívMennyisegeketIs.Location = New System.Drawing.Point(352, 112)
        Me.chk_NegatívMennyisegeketIs.Name = "chk_NegatívMennyisegeketIs"
        Me.chk_NegatívMennyisegeketIs.Size = New System.Drawing.Size(149, 17)
        Me.chk_NegatívMennyisegeketIs.TabIndex = 11
        Me.chk_NegatívMennyisegeketIs.TabStop = False
        Me.chk_NegatívMennyisegeketIs.Text = "Negatív mennyiségeket is"
        Me.ToolTip1.SetToolTip(Me.chk_NegatívMennyisegeketIs, "Bejelölésével lehetővé válik a korábban már átadott mennyiségek újra átadására.")
        Me.chk_NegatívMennyisegeketIs.UseVisualStyleBackColor = True
        Me.chk_NegatívMennyisegeketIs.UseWaitCursor = True
        '
        'chk_SzallitasiCimeketIsnezze
        '
        Me.chk_SzallitasiCimeketIsnezze.AutoSize = True
        Me.chk_SzallitasiCimeketIsnezze.Location = New System.Drawing.Point(16, 88)
        Me.chk_SzallitasiCimeketIsnezze.Name = "chk_SzallitasiCimeketIsnezze"
        Me.chk_SzallitasiCimeketIsnezze.Size = New System.Drawing.Size(193, 17)
        Me.chk_SzallitasiCimeketIsnezze.TabIndex = 10
        Me.chk_SzallitasiCimeketIsnezze.TabStop = False
        Me.chk_SzallitasiCimeketIsnezze.Text = "Szállítási címet is vegye figyelembe"
        Me.ToolTip1.SetToolTip(Me.chk_SzallitasiCimeketIsnezze, "A forrásbizonylaton azonos szállítási címeket vegye figyelembe.")
        Me.chk_SzallitasiCimeketIsnezze.UseVisualStyleBackColor = True
        Me.chk_SzallitasiCimeketIsnezze.UseWaitCursor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(352, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Forrás bizonylat típusa."
        Me.Label6.UseWaitCursor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(287, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Az az ügyfél akinek a bizonylatairól a tételeket át kell venni."
        Me.Label5.UseWaitCursor = True
        '
        'chk_MarAtvetteketIsMutassa
        '
        Me.chk_MarAtvetteketIsMutassa.AutoSize = True
        Me.chk_MarAtvetteketIsMutassa.Location = New System.Drawing.Point(352, 88)
        Me.chk_MarAtvetteketIsMutassa.Name = "chk_MarAtvetteketIsMutassa"
        Me.chk_MarAtvetteketIsMutassa.Size = New System.Drawing.Size(182, 17)
        Me.chk_MarAtvetteketIsMutassa.TabIndex = 4
        Me.chk_MarAtvetteketIsMutassa.TabStop = False
        Me.chk_MarAtvetteketIsMutassa.Text = "A már átvett tételeket is mutassa."
        Me.ToolTip1.SetToolTip(Me.chk_MarAtvetteketIsMutassa, "Bejelölésével lehetővé válik a korábban már átadott mennyiségek újra átadására.")
        Me.chk_MarAtvetteketIsMutassa.UseVisualStyleBackColor = True
        Me.chk_MarAtvetteketIsMutassa.UseWaitCursor = True
        '
        'cmb_BizonylatTipus
        '
        Me.cmb_BizonylatTipus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_BizonylatTipus.FormattingEnabled = True
        Me.cmb_BizonylatTipus.Location = New System.Drawing.Point(352, 40)
        Me.cmb_BizonylatTipus.Name = "cmb_BizonylatTipus"
        Me.cmb_BizonylatTipus.Size = New System.Drawing.Size(184, 21)
        Me.cmb_BizonylatTipus.TabIndex = 3
        Me.cmb_BizonylatTipus.UseWaitCursor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(352, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Bizonylat típus:"
        Me.Label2.UseWaitCursor = True
        '
        'cmb_Ugyfel
        '
        Me.cmb_Ugyfel.FormattingEnabled = True
        Me.cmb_Ugyfel.Location = New System.Drawing.Point(16, 40)
        Me.cmb_Ugyfel.Name = "cmb_Ugyfel"
        Me.cmb_Ugyfel.Size = New System.Drawing.Size(312, 21)
        Me.cmb_Ugyfel.TabIndex = 1
        Me.cmb_Ugyfel.UseWaitCursor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ügyfél:"
        Me.Label1.UseWaitCursor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(16, 512)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 40
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Bizonylatok megtekintése és nyomtatása.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Image = CType(resources.GetObject("cmd_Rendben.Image"), System.Drawing.Image)
        Me.cmd_Rendben.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Rendben.Location = New System.Drawing.Point(1059, 509)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Rendben.TabIndex = 42
        Me.cmd_Rendben.Tag = "Label4"
        Me.cmd_Rendben.Text = "Átvesz"
        Me.cmd_Rendben.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Kijelölt tételek felvétele a bizonylatra.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.cmd_Rendben.UseWaitCursor = True
        '
        'cmd_Torol
        '
        Me.cmd_Torol.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torol.Image = CType(resources.GetObject("cmd_Torol.Image"), System.Drawing.Image)
        Me.cmd_Torol.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Torol.Location = New System.Drawing.Point(120, 512)
        Me.cmd_Torol.Name = "cmd_Torol"
        Me.cmd_Torol.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Torol.TabIndex = 44
        Me.cmd_Torol.Tag = "Label3"
        Me.cmd_Torol.Text = "Eltávolít"
        Me.cmd_Torol.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Torol, "A kijelölt tételeket eltávolítja az átvételi listáról.")
        Me.cmd_Torol.UseVisualStyleBackColor = True
        Me.cmd_Torol.UseWaitCursor = True
        '
        'cmb_tetelekUjAfaKulcsa
        '
        Me.cmb_tetelekUjAfaKulcsa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_tetelekUjAfaKulcsa.FormattingEnabled = True
        Me.cmb_tetelekUjAfaKulcsa.Location = New System.Drawing.Point(16, 40)
        Me.cmb_tetelekUjAfaKulcsa.Name = "cmb_tetelekUjAfaKulcsa"
        Me.cmb_tetelekUjAfaKulcsa.Size = New System.Drawing.Size(176, 21)
        Me.cmb_tetelekUjAfaKulcsa.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmb_tetelekUjAfaKulcsa, "Az új bizonylaton a tételek ÁFA kulcs legyen erre megváltoztatva.")
        Me.cmb_tetelekUjAfaKulcsa.UseWaitCursor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(16, 576)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.UseWaitCursor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(1059, 573)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "ENTER"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.UseWaitCursor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cmb_tetelekUjAfaKulcsa)
        Me.GroupBox2.Controls.Add(Me.chk_TetelekUjAfaKulcsa)
        Me.GroupBox2.Location = New System.Drawing.Point(839, 504)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(208, 72)
        Me.GroupBox2.TabIndex = 45
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tétel paraméterek"
        Me.GroupBox2.UseWaitCursor = True
        '
        'chk_TetelekUjAfaKulcsa
        '
        Me.chk_TetelekUjAfaKulcsa.AutoSize = True
        Me.chk_TetelekUjAfaKulcsa.Location = New System.Drawing.Point(16, 24)
        Me.chk_TetelekUjAfaKulcsa.Name = "chk_TetelekUjAfaKulcsa"
        Me.chk_TetelekUjAfaKulcsa.Size = New System.Drawing.Size(133, 17)
        Me.chk_TetelekUjAfaKulcsa.TabIndex = 0
        Me.chk_TetelekUjAfaKulcsa.Text = "Tételek új ÁFA kulcsa:"
        Me.chk_TetelekUjAfaKulcsa.UseVisualStyleBackColor = True
        Me.chk_TetelekUjAfaKulcsa.UseWaitCursor = True
        '
        'cmb_DatumMezoNeve
        '
        Me.cmb_DatumMezoNeve.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_DatumMezoNeve.FormattingEnabled = True
        Me.cmb_DatumMezoNeve.Location = New System.Drawing.Point(560, 40)
        Me.cmb_DatumMezoNeve.Name = "cmb_DatumMezoNeve"
        Me.cmb_DatumMezoNeve.Size = New System.Drawing.Size(224, 21)
        Me.cmb_DatumMezoNeve.TabIndex = 12
        Me.cmb_DatumMezoNeve.UseWaitCursor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(560, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(102, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Dátum mező szerint:"
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(560, 72)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(224, 56)
        Me.Usr_DatumTolIg1.TabIndex = 14
        '
        'frm_M_UjBizonylatRogzitese_TetelekAtveteleBizonylatrol
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(1167, 599)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmd_Torol)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_M_UjBizonylatRogzitese_TetelekAtveteleBizonylatrol"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_M_UjBizonylatRogzitese_TetelekAtveteleBizonylatrol"
        Me.UseWaitCursor = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cmb_Ugyfel As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents chk_MarAtvetteketIsMutassa As CheckBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmb_BizonylatTipus As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents Label3 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents cmd_Torol As Button
    Friend WithEvents chk_SzallitasiCimeketIsnezze As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents cmb_tetelekUjAfaKulcsa As ComboBox
    Friend WithEvents chk_TetelekUjAfaKulcsa As CheckBox
    Friend WithEvents chk_NegatívMennyisegeketIs As CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents cmb_DatumMezoNeve As ComboBox
    Friend WithEvents Usr_DatumTolIg1 As usr_DatumTolIg
End Class
