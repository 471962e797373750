<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_R_Keszlet_TetelSzetbont_Adatlap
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
        Me.lbl_SzabadMennyiseg = New System.Windows.Forms.Label()
        Me.txt_SzabadMennyiseg = New System.Windows.Forms.TextBox()
        Me.lbl_SzetbontaniSzuksegesMennyiseg = New System.Windows.Forms.Label()
        Me.nud_SzetbontaniSzuksegesMennyiseg = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txt_GyemekTetelMegnevezes0 = New System.Windows.Forms.TextBox()
        Me.nud_BeszerzesiErtekSz0 = New System.Windows.Forms.NumericUpDown()
        Me.txt_GyemekTetelMegnevezes1 = New System.Windows.Forms.TextBox()
        Me.nud_BeszerzesiErtekSz1 = New System.Windows.Forms.NumericUpDown()
        Me.txt_GyemekTetelMegnevezes2 = New System.Windows.Forms.TextBox()
        Me.nud_BeszerzesiErtekSz2 = New System.Windows.Forms.NumericUpDown()
        Me.txt_GyemekTetelMegnevezes3 = New System.Windows.Forms.TextBox()
        Me.nud_BeszerzesiErtekSz3 = New System.Windows.Forms.NumericUpDown()
        Me.txt_GyemekTetelMegnevezes4 = New System.Windows.Forms.TextBox()
        Me.nud_BeszerzesiErtekSz4 = New System.Windows.Forms.NumericUpDown()
        Me.txt_GyemekTetelMegnevezes5 = New System.Windows.Forms.TextBox()
        Me.nud_BeszerzesiErtekSz5 = New System.Windows.Forms.NumericUpDown()
        Me.txt_GyemekTetelMegnevezes6 = New System.Windows.Forms.TextBox()
        Me.nud_BeszerzesiErtekSz6 = New System.Windows.Forms.NumericUpDown()
        Me.txt_GyemekTetelMegnevezes7 = New System.Windows.Forms.TextBox()
        Me.nud_BeszerzesiErtekSz7 = New System.Windows.Forms.NumericUpDown()
        Me.txt_GyemekTetelMegnevezes8 = New System.Windows.Forms.TextBox()
        Me.nud_BeszerzesiErtekSz8 = New System.Windows.Forms.NumericUpDown()
        Me.txt_GyemekTetelMegnevezes9 = New System.Windows.Forms.TextBox()
        Me.nud_BeszerzesiErtekSz9 = New System.Windows.Forms.NumericUpDown()
        Me.lbl_SzazalekOsszesen = New System.Windows.Forms.Label()
        Me.txt_SzazalekOsszesen = New System.Windows.Forms.TextBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.nud_SzetbontaniSzuksegesMennyiseg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BeszerzesiErtekSz0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BeszerzesiErtekSz1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BeszerzesiErtekSz2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BeszerzesiErtekSz3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BeszerzesiErtekSz4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BeszerzesiErtekSz5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BeszerzesiErtekSz6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BeszerzesiErtekSz7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BeszerzesiErtekSz8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BeszerzesiErtekSz9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_SzabadMennyiseg
        '
        Me.lbl_SzabadMennyiseg.AutoSize = True
        Me.lbl_SzabadMennyiseg.Location = New System.Drawing.Point(12, 15)
        Me.lbl_SzabadMennyiseg.Name = "lbl_SzabadMennyiseg"
        Me.lbl_SzabadMennyiseg.Size = New System.Drawing.Size(100, 13)
        Me.lbl_SzabadMennyiseg.TabIndex = 0
        Me.lbl_SzabadMennyiseg.Text = "Szabad készlet:"
        '
        'txt_SzabadMennyiseg
        '
        Me.txt_SzabadMennyiseg.ReadOnly = True
        Me.txt_SzabadMennyiseg.TabStop = False
        Me.txt_SzabadMennyiseg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_SzabadMennyiseg.Location = New System.Drawing.Point(200, 12)
        Me.txt_SzabadMennyiseg.Name = "txt_SzabadMennyiseg"
        Me.txt_SzabadMennyiseg.Size = New System.Drawing.Size(120, 20)
        Me.txt_SzabadMennyiseg.TabIndex = 1
        '
        'lbl_SzetbontaniSzuksegesMennyiseg
        '
        Me.lbl_SzetbontaniSzuksegesMennyiseg.AutoSize = True
        Me.lbl_SzetbontaniSzuksegesMennyiseg.Location = New System.Drawing.Point(12, 44)
        Me.lbl_SzetbontaniSzuksegesMennyiseg.Name = "lbl_SzetbontaniSzuksegesMennyiseg"
        Me.lbl_SzetbontaniSzuksegesMennyiseg.Size = New System.Drawing.Size(100, 13)
        Me.lbl_SzetbontaniSzuksegesMennyiseg.TabIndex = 2
        Me.lbl_SzetbontaniSzuksegesMennyiseg.Text = "Szétbontandó mennyiség:"
        '
        'nud_SzetbontaniSzuksegesMennyiseg
        '
        Me.nud_SzetbontaniSzuksegesMennyiseg.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nud_SzetbontaniSzuksegesMennyiseg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_SzetbontaniSzuksegesMennyiseg.Location = New System.Drawing.Point(200, 41)
        Me.nud_SzetbontaniSzuksegesMennyiseg.Name = "nud_SzetbontaniSzuksegesMennyiseg"
        Me.nud_SzetbontaniSzuksegesMennyiseg.Size = New System.Drawing.Size(120, 20)
        Me.nud_SzetbontaniSzuksegesMennyiseg.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.nud_SzetbontaniSzuksegesMennyiseg, "Ennyi szülő tétel kerül ki a készletből; a gyermek tételek a darabjegyzék szerinti mennyiségben kerülnek be.")
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txt_GyemekTetelMegnevezes0)
        Me.GroupBox1.Controls.Add(Me.nud_BeszerzesiErtekSz0)
        Me.GroupBox1.Controls.Add(Me.txt_GyemekTetelMegnevezes1)
        Me.GroupBox1.Controls.Add(Me.nud_BeszerzesiErtekSz1)
        Me.GroupBox1.Controls.Add(Me.txt_GyemekTetelMegnevezes2)
        Me.GroupBox1.Controls.Add(Me.nud_BeszerzesiErtekSz2)
        Me.GroupBox1.Controls.Add(Me.txt_GyemekTetelMegnevezes3)
        Me.GroupBox1.Controls.Add(Me.nud_BeszerzesiErtekSz3)
        Me.GroupBox1.Controls.Add(Me.txt_GyemekTetelMegnevezes4)
        Me.GroupBox1.Controls.Add(Me.nud_BeszerzesiErtekSz4)
        Me.GroupBox1.Controls.Add(Me.txt_GyemekTetelMegnevezes5)
        Me.GroupBox1.Controls.Add(Me.nud_BeszerzesiErtekSz5)
        Me.GroupBox1.Controls.Add(Me.txt_GyemekTetelMegnevezes6)
        Me.GroupBox1.Controls.Add(Me.nud_BeszerzesiErtekSz6)
        Me.GroupBox1.Controls.Add(Me.txt_GyemekTetelMegnevezes7)
        Me.GroupBox1.Controls.Add(Me.nud_BeszerzesiErtekSz7)
        Me.GroupBox1.Controls.Add(Me.txt_GyemekTetelMegnevezes8)
        Me.GroupBox1.Controls.Add(Me.nud_BeszerzesiErtekSz8)
        Me.GroupBox1.Controls.Add(Me.txt_GyemekTetelMegnevezes9)
        Me.GroupBox1.Controls.Add(Me.nud_BeszerzesiErtekSz9)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(536, 320)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.Text = "Beépülő tételek és a szülő beszerzési értékéből rájuk jutó százalék"
        Me.GroupBox1.TabStop = False
        '
        'txt_GyemekTetelMegnevezes0
        '
        Me.txt_GyemekTetelMegnevezes0.ReadOnly = True
        Me.txt_GyemekTetelMegnevezes0.TabStop = False
        Me.txt_GyemekTetelMegnevezes0.Location = New System.Drawing.Point(12, 22)
        Me.txt_GyemekTetelMegnevezes0.Name = "txt_GyemekTetelMegnevezes0"
        Me.txt_GyemekTetelMegnevezes0.Size = New System.Drawing.Size(400, 20)
        Me.txt_GyemekTetelMegnevezes0.TabIndex = 0
        '
        'nud_BeszerzesiErtekSz0
        '
        Me.nud_BeszerzesiErtekSz0.DecimalPlaces = 2
        Me.nud_BeszerzesiErtekSz0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_BeszerzesiErtekSz0.Location = New System.Drawing.Point(420, 22)
        Me.nud_BeszerzesiErtekSz0.Name = "nud_BeszerzesiErtekSz0"
        Me.nud_BeszerzesiErtekSz0.Size = New System.Drawing.Size(100, 20)
        Me.nud_BeszerzesiErtekSz0.TabIndex = 1
        '
        'txt_GyemekTetelMegnevezes1
        '
        Me.txt_GyemekTetelMegnevezes1.ReadOnly = True
        Me.txt_GyemekTetelMegnevezes1.TabStop = False
        Me.txt_GyemekTetelMegnevezes1.Location = New System.Drawing.Point(12, 51)
        Me.txt_GyemekTetelMegnevezes1.Name = "txt_GyemekTetelMegnevezes1"
        Me.txt_GyemekTetelMegnevezes1.Size = New System.Drawing.Size(400, 20)
        Me.txt_GyemekTetelMegnevezes1.TabIndex = 2
        '
        'nud_BeszerzesiErtekSz1
        '
        Me.nud_BeszerzesiErtekSz1.DecimalPlaces = 2
        Me.nud_BeszerzesiErtekSz1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_BeszerzesiErtekSz1.Location = New System.Drawing.Point(420, 51)
        Me.nud_BeszerzesiErtekSz1.Name = "nud_BeszerzesiErtekSz1"
        Me.nud_BeszerzesiErtekSz1.Size = New System.Drawing.Size(100, 20)
        Me.nud_BeszerzesiErtekSz1.TabIndex = 3
        '
        'txt_GyemekTetelMegnevezes2
        '
        Me.txt_GyemekTetelMegnevezes2.ReadOnly = True
        Me.txt_GyemekTetelMegnevezes2.TabStop = False
        Me.txt_GyemekTetelMegnevezes2.Location = New System.Drawing.Point(12, 80)
        Me.txt_GyemekTetelMegnevezes2.Name = "txt_GyemekTetelMegnevezes2"
        Me.txt_GyemekTetelMegnevezes2.Size = New System.Drawing.Size(400, 20)
        Me.txt_GyemekTetelMegnevezes2.TabIndex = 4
        '
        'nud_BeszerzesiErtekSz2
        '
        Me.nud_BeszerzesiErtekSz2.DecimalPlaces = 2
        Me.nud_BeszerzesiErtekSz2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_BeszerzesiErtekSz2.Location = New System.Drawing.Point(420, 80)
        Me.nud_BeszerzesiErtekSz2.Name = "nud_BeszerzesiErtekSz2"
        Me.nud_BeszerzesiErtekSz2.Size = New System.Drawing.Size(100, 20)
        Me.nud_BeszerzesiErtekSz2.TabIndex = 5
        '
        'txt_GyemekTetelMegnevezes3
        '
        Me.txt_GyemekTetelMegnevezes3.ReadOnly = True
        Me.txt_GyemekTetelMegnevezes3.TabStop = False
        Me.txt_GyemekTetelMegnevezes3.Location = New System.Drawing.Point(12, 109)
        Me.txt_GyemekTetelMegnevezes3.Name = "txt_GyemekTetelMegnevezes3"
        Me.txt_GyemekTetelMegnevezes3.Size = New System.Drawing.Size(400, 20)
        Me.txt_GyemekTetelMegnevezes3.TabIndex = 6
        '
        'nud_BeszerzesiErtekSz3
        '
        Me.nud_BeszerzesiErtekSz3.DecimalPlaces = 2
        Me.nud_BeszerzesiErtekSz3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_BeszerzesiErtekSz3.Location = New System.Drawing.Point(420, 109)
        Me.nud_BeszerzesiErtekSz3.Name = "nud_BeszerzesiErtekSz3"
        Me.nud_BeszerzesiErtekSz3.Size = New System.Drawing.Size(100, 20)
        Me.nud_BeszerzesiErtekSz3.TabIndex = 7
        '
        'txt_GyemekTetelMegnevezes4
        '
        Me.txt_GyemekTetelMegnevezes4.ReadOnly = True
        Me.txt_GyemekTetelMegnevezes4.TabStop = False
        Me.txt_GyemekTetelMegnevezes4.Location = New System.Drawing.Point(12, 138)
        Me.txt_GyemekTetelMegnevezes4.Name = "txt_GyemekTetelMegnevezes4"
        Me.txt_GyemekTetelMegnevezes4.Size = New System.Drawing.Size(400, 20)
        Me.txt_GyemekTetelMegnevezes4.TabIndex = 8
        '
        'nud_BeszerzesiErtekSz4
        '
        Me.nud_BeszerzesiErtekSz4.DecimalPlaces = 2
        Me.nud_BeszerzesiErtekSz4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_BeszerzesiErtekSz4.Location = New System.Drawing.Point(420, 138)
        Me.nud_BeszerzesiErtekSz4.Name = "nud_BeszerzesiErtekSz4"
        Me.nud_BeszerzesiErtekSz4.Size = New System.Drawing.Size(100, 20)
        Me.nud_BeszerzesiErtekSz4.TabIndex = 9
        '
        'txt_GyemekTetelMegnevezes5
        '
        Me.txt_GyemekTetelMegnevezes5.ReadOnly = True
        Me.txt_GyemekTetelMegnevezes5.TabStop = False
        Me.txt_GyemekTetelMegnevezes5.Location = New System.Drawing.Point(12, 167)
        Me.txt_GyemekTetelMegnevezes5.Name = "txt_GyemekTetelMegnevezes5"
        Me.txt_GyemekTetelMegnevezes5.Size = New System.Drawing.Size(400, 20)
        Me.txt_GyemekTetelMegnevezes5.TabIndex = 10
        '
        'nud_BeszerzesiErtekSz5
        '
        Me.nud_BeszerzesiErtekSz5.DecimalPlaces = 2
        Me.nud_BeszerzesiErtekSz5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_BeszerzesiErtekSz5.Location = New System.Drawing.Point(420, 167)
        Me.nud_BeszerzesiErtekSz5.Name = "nud_BeszerzesiErtekSz5"
        Me.nud_BeszerzesiErtekSz5.Size = New System.Drawing.Size(100, 20)
        Me.nud_BeszerzesiErtekSz5.TabIndex = 11
        '
        'txt_GyemekTetelMegnevezes6
        '
        Me.txt_GyemekTetelMegnevezes6.ReadOnly = True
        Me.txt_GyemekTetelMegnevezes6.TabStop = False
        Me.txt_GyemekTetelMegnevezes6.Location = New System.Drawing.Point(12, 196)
        Me.txt_GyemekTetelMegnevezes6.Name = "txt_GyemekTetelMegnevezes6"
        Me.txt_GyemekTetelMegnevezes6.Size = New System.Drawing.Size(400, 20)
        Me.txt_GyemekTetelMegnevezes6.TabIndex = 12
        '
        'nud_BeszerzesiErtekSz6
        '
        Me.nud_BeszerzesiErtekSz6.DecimalPlaces = 2
        Me.nud_BeszerzesiErtekSz6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_BeszerzesiErtekSz6.Location = New System.Drawing.Point(420, 196)
        Me.nud_BeszerzesiErtekSz6.Name = "nud_BeszerzesiErtekSz6"
        Me.nud_BeszerzesiErtekSz6.Size = New System.Drawing.Size(100, 20)
        Me.nud_BeszerzesiErtekSz6.TabIndex = 13
        '
        'txt_GyemekTetelMegnevezes7
        '
        Me.txt_GyemekTetelMegnevezes7.ReadOnly = True
        Me.txt_GyemekTetelMegnevezes7.TabStop = False
        Me.txt_GyemekTetelMegnevezes7.Location = New System.Drawing.Point(12, 225)
        Me.txt_GyemekTetelMegnevezes7.Name = "txt_GyemekTetelMegnevezes7"
        Me.txt_GyemekTetelMegnevezes7.Size = New System.Drawing.Size(400, 20)
        Me.txt_GyemekTetelMegnevezes7.TabIndex = 14
        '
        'nud_BeszerzesiErtekSz7
        '
        Me.nud_BeszerzesiErtekSz7.DecimalPlaces = 2
        Me.nud_BeszerzesiErtekSz7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_BeszerzesiErtekSz7.Location = New System.Drawing.Point(420, 225)
        Me.nud_BeszerzesiErtekSz7.Name = "nud_BeszerzesiErtekSz7"
        Me.nud_BeszerzesiErtekSz7.Size = New System.Drawing.Size(100, 20)
        Me.nud_BeszerzesiErtekSz7.TabIndex = 15
        '
        'txt_GyemekTetelMegnevezes8
        '
        Me.txt_GyemekTetelMegnevezes8.ReadOnly = True
        Me.txt_GyemekTetelMegnevezes8.TabStop = False
        Me.txt_GyemekTetelMegnevezes8.Location = New System.Drawing.Point(12, 254)
        Me.txt_GyemekTetelMegnevezes8.Name = "txt_GyemekTetelMegnevezes8"
        Me.txt_GyemekTetelMegnevezes8.Size = New System.Drawing.Size(400, 20)
        Me.txt_GyemekTetelMegnevezes8.TabIndex = 16
        '
        'nud_BeszerzesiErtekSz8
        '
        Me.nud_BeszerzesiErtekSz8.DecimalPlaces = 2
        Me.nud_BeszerzesiErtekSz8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_BeszerzesiErtekSz8.Location = New System.Drawing.Point(420, 254)
        Me.nud_BeszerzesiErtekSz8.Name = "nud_BeszerzesiErtekSz8"
        Me.nud_BeszerzesiErtekSz8.Size = New System.Drawing.Size(100, 20)
        Me.nud_BeszerzesiErtekSz8.TabIndex = 17
        '
        'txt_GyemekTetelMegnevezes9
        '
        Me.txt_GyemekTetelMegnevezes9.ReadOnly = True
        Me.txt_GyemekTetelMegnevezes9.TabStop = False
        Me.txt_GyemekTetelMegnevezes9.Location = New System.Drawing.Point(12, 283)
        Me.txt_GyemekTetelMegnevezes9.Name = "txt_GyemekTetelMegnevezes9"
        Me.txt_GyemekTetelMegnevezes9.Size = New System.Drawing.Size(400, 20)
        Me.txt_GyemekTetelMegnevezes9.TabIndex = 18
        '
        'nud_BeszerzesiErtekSz9
        '
        Me.nud_BeszerzesiErtekSz9.DecimalPlaces = 2
        Me.nud_BeszerzesiErtekSz9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_BeszerzesiErtekSz9.Location = New System.Drawing.Point(420, 283)
        Me.nud_BeszerzesiErtekSz9.Name = "nud_BeszerzesiErtekSz9"
        Me.nud_BeszerzesiErtekSz9.Size = New System.Drawing.Size(100, 20)
        Me.nud_BeszerzesiErtekSz9.TabIndex = 19
        '
        'lbl_SzazalekOsszesen
        '
        Me.lbl_SzazalekOsszesen.AutoSize = True
        Me.lbl_SzazalekOsszesen.Location = New System.Drawing.Point(330, 403)
        Me.lbl_SzazalekOsszesen.Name = "lbl_SzazalekOsszesen"
        Me.lbl_SzazalekOsszesen.Size = New System.Drawing.Size(100, 13)
        Me.lbl_SzazalekOsszesen.TabIndex = 5
        Me.lbl_SzazalekOsszesen.Text = "Összesen %:"
        '
        'txt_SzazalekOsszesen
        '
        Me.txt_SzazalekOsszesen.ReadOnly = True
        Me.txt_SzazalekOsszesen.TabStop = False
        Me.txt_SzazalekOsszesen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_SzazalekOsszesen.Location = New System.Drawing.Point(432, 400)
        Me.txt_SzazalekOsszesen.Name = "txt_SzazalekOsszesen"
        Me.txt_SzazalekOsszesen.Size = New System.Drawing.Size(100, 20)
        Me.txt_SzazalekOsszesen.TabIndex = 6
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(278, 440)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 7
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(419, 440)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 8
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_R_Keszlet_TetelSzetbont_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(560, 500)
        Me.Controls.Add(Me.lbl_SzabadMennyiseg)
        Me.Controls.Add(Me.txt_SzabadMennyiseg)
        Me.Controls.Add(Me.lbl_SzetbontaniSzuksegesMennyiseg)
        Me.Controls.Add(Me.nud_SzetbontaniSzuksegesMennyiseg)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lbl_SzazalekOsszesen)
        Me.Controls.Add(Me.txt_SzazalekOsszesen)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Name = "frm_R_Keszlet_TetelSzetbont_Adatlap"
        Me.Text = "frm_R_Keszlet_TetelSzetbont_Adatlap"
        CType(Me.nud_SzetbontaniSzuksegesMennyiseg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BeszerzesiErtekSz0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BeszerzesiErtekSz1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BeszerzesiErtekSz2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BeszerzesiErtekSz3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BeszerzesiErtekSz4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BeszerzesiErtekSz5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BeszerzesiErtekSz6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BeszerzesiErtekSz7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BeszerzesiErtekSz8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BeszerzesiErtekSz9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_SzabadMennyiseg As System.Windows.Forms.Label
    Friend WithEvents txt_SzabadMennyiseg As System.Windows.Forms.TextBox
    Friend WithEvents lbl_SzetbontaniSzuksegesMennyiseg As System.Windows.Forms.Label
    Friend WithEvents nud_SzetbontaniSzuksegesMennyiseg As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_GyemekTetelMegnevezes0 As System.Windows.Forms.TextBox
    Friend WithEvents nud_BeszerzesiErtekSz0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txt_GyemekTetelMegnevezes1 As System.Windows.Forms.TextBox
    Friend WithEvents nud_BeszerzesiErtekSz1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txt_GyemekTetelMegnevezes2 As System.Windows.Forms.TextBox
    Friend WithEvents nud_BeszerzesiErtekSz2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txt_GyemekTetelMegnevezes3 As System.Windows.Forms.TextBox
    Friend WithEvents nud_BeszerzesiErtekSz3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txt_GyemekTetelMegnevezes4 As System.Windows.Forms.TextBox
    Friend WithEvents nud_BeszerzesiErtekSz4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txt_GyemekTetelMegnevezes5 As System.Windows.Forms.TextBox
    Friend WithEvents nud_BeszerzesiErtekSz5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txt_GyemekTetelMegnevezes6 As System.Windows.Forms.TextBox
    Friend WithEvents nud_BeszerzesiErtekSz6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txt_GyemekTetelMegnevezes7 As System.Windows.Forms.TextBox
    Friend WithEvents nud_BeszerzesiErtekSz7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txt_GyemekTetelMegnevezes8 As System.Windows.Forms.TextBox
    Friend WithEvents nud_BeszerzesiErtekSz8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txt_GyemekTetelMegnevezes9 As System.Windows.Forms.TextBox
    Friend WithEvents nud_BeszerzesiErtekSz9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_SzazalekOsszesen As System.Windows.Forms.Label
    Friend WithEvents txt_SzazalekOsszesen As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
