<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_l_ELAB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_l_ELAB))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_TetelekVagySzolgaltatasok = New System.Windows.Forms.ComboBox()
        Me.chk_HibasSorokMegjelenitese = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.cmb_Penznem = New System.Windows.Forms.ComboBox()
        Me.UsrCmb_TetelCsoport = New most.usr_ComboKeresovel()
        Me.UsrCmb_Tetel = New most.usr_ComboKeresovel()
        Me.UsrCmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.cmd_AnyagKarton = New System.Windows.Forms.Button()
        Me.cmd_BeszerzesiAtlagarUjraszamol = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tp_TetelesLista = New System.Windows.Forms.TabPage()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.tp_UgyfelreOsszevont = New System.Windows.Forms.TabPage()
        Me.usrgrd_UgyfelreOsszevont = New most.usr_datagridview()
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.tp_TetelreOsszevont = New System.Windows.Forms.TabPage()
        Me.usrgrd_TetelreOsszevon = New most.usr_datagridview()
        Me.tp_TetelCsoportraOsszevont = New System.Windows.Forms.TabPage()
        Me.usrgrd_TetelcsoportraOsszevon = New most.usr_datagridview()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.tp_EgyediMezoreOsszevont = New System.Windows.Forms.TabPage()
        Me.usrgrd_EgyediMezoreOsszevon = New most.usr_datagridview()
        Me.BindingNavigator2 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmb_EgyediMezore = New System.Windows.Forms.ComboBox()
        Me.Usr_Info_label1 = New most.usr_Info_label()
        Me.tp_ElabOsszesito = New System.Windows.Forms.TabPage()
        Me.usrgrd_ElabOsszesito = New most.usr_datagridview()
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tp_TetelesLista.SuspendLayout()
        Me.tp_UgyfelreOsszevont.SuspendLayout()
        Me.usrgrd_UgyfelreOsszevont.SuspendLayout()
        CType(Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_TetelreOsszevont.SuspendLayout()
        Me.tp_TetelCsoportraOsszevont.SuspendLayout()
        Me.usrgrd_TetelcsoportraOsszevon.SuspendLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_EgyediMezoreOsszevont.SuspendLayout()
        Me.usrgrd_EgyediMezoreOsszevon.SuspendLayout()
        CType(Me.BindingNavigator2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_ElabOsszesito.SuspendLayout()
        Me.usrgrd_ElabOsszesito.SuspendLayout()
        CType(Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1455, 136)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmb_TetelekVagySzolgaltatasok)
        Me.Panel1.Controls.Add(Me.chk_HibasSorokMegjelenitese)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Usr_DatumTolIg1)
        Me.Panel1.Controls.Add(Me.cmb_Penznem)
        Me.Panel1.Controls.Add(Me.UsrCmb_TetelCsoport)
        Me.Panel1.Controls.Add(Me.UsrCmb_Tetel)
        Me.Panel1.Controls.Add(Me.UsrCmb_Ugyfel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1449, 117)
        Me.Panel1.TabIndex = 7
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel2.Location = New System.Drawing.Point(584, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(8, 88)
        Me.Panel2.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(600, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Tétel vayg szolgáltatás:"
        '
        'cmb_TetelekVagySzolgaltatasok
        '
        Me.cmb_TetelekVagySzolgaltatasok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_TetelekVagySzolgaltatasok.FormattingEnabled = True
        Me.cmb_TetelekVagySzolgaltatasok.Items.AddRange(New Object() {" Összes", "Tételek", "Szolgáltatások"})
        Me.cmb_TetelekVagySzolgaltatasok.Location = New System.Drawing.Point(602, 32)
        Me.cmb_TetelekVagySzolgaltatasok.Name = "cmb_TetelekVagySzolgaltatasok"
        Me.cmb_TetelekVagySzolgaltatasok.Size = New System.Drawing.Size(135, 21)
        Me.cmb_TetelekVagySzolgaltatasok.TabIndex = 8
        '
        'chk_HibasSorokMegjelenitese
        '
        Me.chk_HibasSorokMegjelenitese.AutoSize = True
        Me.chk_HibasSorokMegjelenitese.ForeColor = System.Drawing.Color.Red
        Me.chk_HibasSorokMegjelenitese.Location = New System.Drawing.Point(8, 80)
        Me.chk_HibasSorokMegjelenitese.Name = "chk_HibasSorokMegjelenitese"
        Me.chk_HibasSorokMegjelenitese.Size = New System.Drawing.Size(151, 17)
        Me.chk_HibasSorokMegjelenitese.TabIndex = 7
        Me.chk_HibasSorokMegjelenitese.Text = "Hibás sorok megjelenítése"
        Me.chk_HibasSorokMegjelenitese.UseVisualStyleBackColor = True
        Me.chk_HibasSorokMegjelenitese.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(240, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Pénznem:"
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(8, 8)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(216, 64)
        Me.Usr_DatumTolIg1.TabIndex = 0
        '
        'cmb_Penznem
        '
        Me.cmb_Penznem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Penznem.FormattingEnabled = True
        Me.cmb_Penznem.Location = New System.Drawing.Point(240, 32)
        Me.cmb_Penznem.Name = "cmb_Penznem"
        Me.cmb_Penznem.Size = New System.Drawing.Size(80, 21)
        Me.cmb_Penznem.TabIndex = 5
        '
        'UsrCmb_TetelCsoport
        '
        Me.UsrCmb_TetelCsoport.Caption = "Kiválaszt:"
        Me.UsrCmb_TetelCsoport.FelvitelMegengedett = True
        Me.UsrCmb_TetelCsoport.Kotelezo = False
        Me.UsrCmb_TetelCsoport.Location = New System.Drawing.Point(752, 16)
        Me.UsrCmb_TetelCsoport.ModositasMegengedett = False
        Me.UsrCmb_TetelCsoport.Name = "UsrCmb_TetelCsoport"
        Me.UsrCmb_TetelCsoport.SelectedValue = 0
        Me.UsrCmb_TetelCsoport.Size = New System.Drawing.Size(344, 40)
        Me.UsrCmb_TetelCsoport.TabIndex = 2
        '
        'UsrCmb_Tetel
        '
        Me.UsrCmb_Tetel.Caption = "Kiválaszt:"
        Me.UsrCmb_Tetel.FelvitelMegengedett = True
        Me.UsrCmb_Tetel.Kotelezo = False
        Me.UsrCmb_Tetel.Location = New System.Drawing.Point(752, 64)
        Me.UsrCmb_Tetel.ModositasMegengedett = False
        Me.UsrCmb_Tetel.Name = "UsrCmb_Tetel"
        Me.UsrCmb_Tetel.SelectedValue = 0
        Me.UsrCmb_Tetel.Size = New System.Drawing.Size(344, 40)
        Me.UsrCmb_Tetel.TabIndex = 3
        '
        'UsrCmb_Ugyfel
        '
        Me.UsrCmb_Ugyfel.Caption = "Kiválaszt:"
        Me.UsrCmb_Ugyfel.FelvitelMegengedett = True
        Me.UsrCmb_Ugyfel.Kotelezo = False
        Me.UsrCmb_Ugyfel.Location = New System.Drawing.Point(336, 16)
        Me.UsrCmb_Ugyfel.ModositasMegengedett = False
        Me.UsrCmb_Ugyfel.Name = "UsrCmb_Ugyfel"
        Me.UsrCmb_Ugyfel.SelectedValue = 0
        Me.UsrCmb_Ugyfel.Size = New System.Drawing.Size(240, 40)
        Me.UsrCmb_Ugyfel.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(16, 571)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "CTRL+F4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.UseWaitCursor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(16, 507)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 30
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'cmd_AnyagKarton
        '
        Me.cmd_AnyagKarton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_AnyagKarton.Image = CType(resources.GetObject("cmd_AnyagKarton.Image"), System.Drawing.Image)
        Me.cmd_AnyagKarton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_AnyagKarton.Location = New System.Drawing.Point(120, 507)
        Me.cmd_AnyagKarton.Name = "cmd_AnyagKarton"
        Me.cmd_AnyagKarton.Size = New System.Drawing.Size(96, 65)
        Me.cmd_AnyagKarton.TabIndex = 43
        Me.cmd_AnyagKarton.Tag = "lbl_Felvitel"
        Me.cmd_AnyagKarton.Text = "Történet"
        Me.cmd_AnyagKarton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_AnyagKarton.UseVisualStyleBackColor = True
        '
        'cmd_BeszerzesiAtlagarUjraszamol
        '
        Me.cmd_BeszerzesiAtlagarUjraszamol.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_BeszerzesiAtlagarUjraszamol.Image = CType(resources.GetObject("cmd_BeszerzesiAtlagarUjraszamol.Image"), System.Drawing.Image)
        Me.cmd_BeszerzesiAtlagarUjraszamol.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_BeszerzesiAtlagarUjraszamol.Location = New System.Drawing.Point(224, 507)
        Me.cmd_BeszerzesiAtlagarUjraszamol.Name = "cmd_BeszerzesiAtlagarUjraszamol"
        Me.cmd_BeszerzesiAtlagarUjraszamol.Size = New System.Drawing.Size(120, 64)
        Me.cmd_BeszerzesiAtlagarUjraszamol.TabIndex = 46
        Me.cmd_BeszerzesiAtlagarUjraszamol.Text = "Besz.árak számol"
        Me.cmd_BeszerzesiAtlagarUjraszamol.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_BeszerzesiAtlagarUjraszamol, "Beszerzési átlagárak újraszámolása a beállított időszakra.")
        Me.cmd_BeszerzesiAtlagarUjraszamol.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tp_TetelesLista)
        Me.TabControl1.Controls.Add(Me.tp_UgyfelreOsszevont)
        Me.TabControl1.Controls.Add(Me.tp_TetelreOsszevont)
        Me.TabControl1.Controls.Add(Me.tp_TetelCsoportraOsszevont)
        Me.TabControl1.Controls.Add(Me.tp_ElabOsszesito)
        Me.TabControl1.Controls.Add(Me.tp_EgyediMezoreOsszevont)
        Me.TabControl1.Location = New System.Drawing.Point(16, 160)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1451, 339)
        Me.TabControl1.TabIndex = 47
        '
        'tp_TetelesLista
        '
        Me.tp_TetelesLista.Controls.Add(Me.Usr_datagridview1)
        Me.tp_TetelesLista.Location = New System.Drawing.Point(4, 22)
        Me.tp_TetelesLista.Name = "tp_TetelesLista"
        Me.tp_TetelesLista.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_TetelesLista.Size = New System.Drawing.Size(1443, 313)
        Me.tp_TetelesLista.TabIndex = 0
        Me.tp_TetelesLista.Text = "Tételes"
        Me.tp_TetelesLista.UseVisualStyleBackColor = True
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_datagridview1.Location = New System.Drawing.Point(3, 3)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1437, 307)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'tp_UgyfelreOsszevont
        '
        Me.tp_UgyfelreOsszevont.Controls.Add(Me.usrgrd_UgyfelreOsszevont)
        Me.tp_UgyfelreOsszevont.Location = New System.Drawing.Point(4, 22)
        Me.tp_UgyfelreOsszevont.Name = "tp_UgyfelreOsszevont"
        Me.tp_UgyfelreOsszevont.Size = New System.Drawing.Size(1443, 313)
        Me.tp_UgyfelreOsszevont.TabIndex = 4
        Me.tp_UgyfelreOsszevont.Text = "Ügyfélre összevont"
        Me.tp_UgyfelreOsszevont.UseVisualStyleBackColor = True
        '
        'usrgrd_UgyfelreOsszevont
        '
        Me.usrgrd_UgyfelreOsszevont.BackColor = System.Drawing.Color.Transparent
        Me.usrgrd_UgyfelreOsszevont.Controls.Add(Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa)
        Me.usrgrd_UgyfelreOsszevont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usrgrd_UgyfelreOsszevont.Location = New System.Drawing.Point(0, 0)
        Me.usrgrd_UgyfelreOsszevont.Name = "usrgrd_UgyfelreOsszevont"
        Me.usrgrd_UgyfelreOsszevont.Size = New System.Drawing.Size(1443, 313)
        Me.usrgrd_UgyfelreOsszevont.TabIndex = 2
        Me.usrgrd_UgyfelreOsszevont.TorlesMegengedett = False
        '
        'object_bdcf567b_85bd_429e_a2c0_5353f99850aa
        '
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa.AddNewItem = Nothing
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa.AutoSize = False
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa.BackColor = System.Drawing.Color.Transparent
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa.CountItem = Nothing
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa.DeleteItem = Nothing
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa.Location = New System.Drawing.Point(0, 288)
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa.MoveFirstItem = Nothing
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa.MoveLastItem = Nothing
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa.MoveNextItem = Nothing
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa.MovePreviousItem = Nothing
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa.Name = "object_bdcf567b_85bd_429e_a2c0_5353f99850aa"
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa.PositionItem = Nothing
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa.Size = New System.Drawing.Size(1443, 25)
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa.TabIndex = 4
        Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa.Text = "BindingNavigator1"
        '
        'tp_TetelreOsszevont
        '
        Me.tp_TetelreOsszevont.Controls.Add(Me.usrgrd_TetelreOsszevon)
        Me.tp_TetelreOsszevont.Location = New System.Drawing.Point(4, 22)
        Me.tp_TetelreOsszevont.Name = "tp_TetelreOsszevont"
        Me.tp_TetelreOsszevont.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_TetelreOsszevont.Size = New System.Drawing.Size(1443, 313)
        Me.tp_TetelreOsszevont.TabIndex = 1
        Me.tp_TetelreOsszevont.Text = "Tételre összevont"
        Me.tp_TetelreOsszevont.UseVisualStyleBackColor = True
        '
        'usrgrd_TetelreOsszevon
        '
        Me.usrgrd_TetelreOsszevon.BackColor = System.Drawing.Color.Transparent
        Me.usrgrd_TetelreOsszevon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usrgrd_TetelreOsszevon.Location = New System.Drawing.Point(3, 3)
        Me.usrgrd_TetelreOsszevon.Name = "usrgrd_TetelreOsszevon"
        Me.usrgrd_TetelreOsszevon.Size = New System.Drawing.Size(1437, 307)
        Me.usrgrd_TetelreOsszevon.TabIndex = 0
        Me.usrgrd_TetelreOsszevon.TorlesMegengedett = False
        '
        'tp_TetelCsoportraOsszevont
        '
        Me.tp_TetelCsoportraOsszevont.Controls.Add(Me.usrgrd_TetelcsoportraOsszevon)
        Me.tp_TetelCsoportraOsszevont.Location = New System.Drawing.Point(4, 22)
        Me.tp_TetelCsoportraOsszevont.Name = "tp_TetelCsoportraOsszevont"
        Me.tp_TetelCsoportraOsszevont.Size = New System.Drawing.Size(1443, 313)
        Me.tp_TetelCsoportraOsszevont.TabIndex = 2
        Me.tp_TetelCsoportraOsszevont.Text = "Tételcsoportra összevont"
        Me.tp_TetelCsoportraOsszevont.UseVisualStyleBackColor = True
        '
        'usrgrd_TetelcsoportraOsszevon
        '
        Me.usrgrd_TetelcsoportraOsszevon.BackColor = System.Drawing.Color.Transparent
        Me.usrgrd_TetelcsoportraOsszevon.Controls.Add(Me.BindingNavigator1)
        Me.usrgrd_TetelcsoportraOsszevon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usrgrd_TetelcsoportraOsszevon.Location = New System.Drawing.Point(0, 0)
        Me.usrgrd_TetelcsoportraOsszevon.Name = "usrgrd_TetelcsoportraOsszevon"
        Me.usrgrd_TetelcsoportraOsszevon.Size = New System.Drawing.Size(1443, 313)
        Me.usrgrd_TetelcsoportraOsszevon.TabIndex = 2
        Me.usrgrd_TetelcsoportraOsszevon.TorlesMegengedett = False
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.AutoSize = False
        Me.BindingNavigator1.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator1.CountItem = Nothing
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 288)
        Me.BindingNavigator1.MoveFirstItem = Nothing
        Me.BindingNavigator1.MoveLastItem = Nothing
        Me.BindingNavigator1.MoveNextItem = Nothing
        Me.BindingNavigator1.MovePreviousItem = Nothing
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Nothing
        Me.BindingNavigator1.Size = New System.Drawing.Size(1443, 25)
        Me.BindingNavigator1.TabIndex = 4
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'tp_EgyediMezoreOsszevont
        '
        Me.tp_EgyediMezoreOsszevont.Controls.Add(Me.usrgrd_EgyediMezoreOsszevon)
        Me.tp_EgyediMezoreOsszevont.Controls.Add(Me.Label15)
        Me.tp_EgyediMezoreOsszevont.Controls.Add(Me.cmb_EgyediMezore)
        Me.tp_EgyediMezoreOsszevont.Location = New System.Drawing.Point(4, 22)
        Me.tp_EgyediMezoreOsszevont.Name = "tp_EgyediMezoreOsszevont"
        Me.tp_EgyediMezoreOsszevont.Size = New System.Drawing.Size(1443, 313)
        Me.tp_EgyediMezoreOsszevont.TabIndex = 3
        Me.tp_EgyediMezoreOsszevont.Text = "Egyedi mezőre összevont"
        Me.tp_EgyediMezoreOsszevont.UseVisualStyleBackColor = True
        '
        'usrgrd_EgyediMezoreOsszevon
        '
        Me.usrgrd_EgyediMezoreOsszevon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.usrgrd_EgyediMezoreOsszevon.BackColor = System.Drawing.Color.Transparent
        Me.usrgrd_EgyediMezoreOsszevon.Controls.Add(Me.BindingNavigator2)
        Me.usrgrd_EgyediMezoreOsszevon.Location = New System.Drawing.Point(8, 64)
        Me.usrgrd_EgyediMezoreOsszevon.Name = "usrgrd_EgyediMezoreOsszevon"
        Me.usrgrd_EgyediMezoreOsszevon.Size = New System.Drawing.Size(1427, 232)
        Me.usrgrd_EgyediMezoreOsszevon.TabIndex = 3
        Me.usrgrd_EgyediMezoreOsszevon.TorlesMegengedett = False
        '
        'BindingNavigator2
        '
        Me.BindingNavigator2.AddNewItem = Nothing
        Me.BindingNavigator2.AutoSize = False
        Me.BindingNavigator2.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator2.CountItem = Nothing
        Me.BindingNavigator2.DeleteItem = Nothing
        Me.BindingNavigator2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BindingNavigator2.Location = New System.Drawing.Point(0, 207)
        Me.BindingNavigator2.MoveFirstItem = Nothing
        Me.BindingNavigator2.MoveLastItem = Nothing
        Me.BindingNavigator2.MoveNextItem = Nothing
        Me.BindingNavigator2.MovePreviousItem = Nothing
        Me.BindingNavigator2.Name = "BindingNavigator2"
        Me.BindingNavigator2.PositionItem = Nothing
        Me.BindingNavigator2.Size = New System.Drawing.Size(1427, 25)
        Me.BindingNavigator2.TabIndex = 4
        Me.BindingNavigator2.Text = "BindingNavigator2"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.Location = New System.Drawing.Point(16, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Egyedi mező:"
        Me.Label15.UseWaitCursor = True
        '
        'cmb_EgyediMezore
        '
        Me.cmb_EgyediMezore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_EgyediMezore.FormattingEnabled = True
        Me.cmb_EgyediMezore.Location = New System.Drawing.Point(16, 32)
        Me.cmb_EgyediMezore.Name = "cmb_EgyediMezore"
        Me.cmb_EgyediMezore.Size = New System.Drawing.Size(392, 21)
        Me.cmb_EgyediMezore.TabIndex = 0
        '
        'Usr_Info_label1
        '
        Me.Usr_Info_label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_Info_label1.Location = New System.Drawing.Point(352, 507)
        Me.Usr_Info_label1.Name = "Usr_Info_label1"
        Me.Usr_Info_label1.Size = New System.Drawing.Size(1124, 64)
        Me.Usr_Info_label1.Szoveg = "Ez a kimutatás a kimenő számlák alapján készül. Nem veszi figyelembe a pénztárgépe" &
    "s eladásokat."
        Me.Usr_Info_label1.TabIndex = 45
        '
        'tp_ElabOsszesito
        '
        Me.tp_ElabOsszesito.Controls.Add(Me.usrgrd_ElabOsszesito)
        Me.tp_ElabOsszesito.Location = New System.Drawing.Point(4, 22)
        Me.tp_ElabOsszesito.Name = "tp_ElabOsszesito"
        Me.tp_ElabOsszesito.Size = New System.Drawing.Size(1443, 313)
        Me.tp_ElabOsszesito.TabIndex = 5
        Me.tp_ElabOsszesito.Text = "ELAB pénzügyi összesítő"
        Me.tp_ElabOsszesito.UseVisualStyleBackColor = True
        '
        'usrgrd_ElabOsszesito
        '
        Me.usrgrd_ElabOsszesito.BackColor = System.Drawing.Color.Transparent
        Me.usrgrd_ElabOsszesito.Controls.Add(Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10)
        Me.usrgrd_ElabOsszesito.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usrgrd_ElabOsszesito.Location = New System.Drawing.Point(0, 0)
        Me.usrgrd_ElabOsszesito.Name = "usrgrd_ElabOsszesito"
        Me.usrgrd_ElabOsszesito.Size = New System.Drawing.Size(1443, 313)
        Me.usrgrd_ElabOsszesito.TabIndex = 1
        Me.usrgrd_ElabOsszesito.TorlesMegengedett = False
        '
        'object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10
        '
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10.AddNewItem = Nothing
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10.AutoSize = False
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10.BackColor = System.Drawing.Color.Transparent
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10.CountItem = Nothing
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10.DeleteItem = Nothing
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10.Location = New System.Drawing.Point(0, 288)
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10.MoveFirstItem = Nothing
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10.MoveLastItem = Nothing
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10.MoveNextItem = Nothing
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10.MovePreviousItem = Nothing
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10.Name = "object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10"
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10.PositionItem = Nothing
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10.Size = New System.Drawing.Size(1443, 25)
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10.TabIndex = 4
        Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10.Text = "BindingNavigator1"
        '
        'frm_l_ELAB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1482, 595)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_BeszerzesiAtlagarUjraszamol)
        Me.Controls.Add(Me.Usr_Info_label1)
        Me.Controls.Add(Me.cmd_AnyagKarton)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_l_ELAB"
        Me.Text = "frm_l_ELAB"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tp_TetelesLista.ResumeLayout(False)
        Me.tp_UgyfelreOsszevont.ResumeLayout(False)
        Me.usrgrd_UgyfelreOsszevont.ResumeLayout(False)
        Me.usrgrd_UgyfelreOsszevont.PerformLayout()
        CType(Me.object_bdcf567b_85bd_429e_a2c0_5353f99850aa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_TetelreOsszevont.ResumeLayout(False)
        Me.tp_TetelCsoportraOsszevont.ResumeLayout(False)
        Me.usrgrd_TetelcsoportraOsszevon.ResumeLayout(False)
        Me.usrgrd_TetelcsoportraOsszevon.PerformLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_EgyediMezoreOsszevont.ResumeLayout(False)
        Me.tp_EgyediMezoreOsszevont.PerformLayout()
        Me.usrgrd_EgyediMezoreOsszevon.ResumeLayout(False)
        Me.usrgrd_EgyediMezoreOsszevon.PerformLayout()
        CType(Me.BindingNavigator2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_ElabOsszesito.ResumeLayout(False)
        Me.usrgrd_ElabOsszesito.ResumeLayout(False)
        Me.usrgrd_ElabOsszesito.PerformLayout()
        CType(Me.object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Usr_DatumTolIg1 As usr_DatumTolIg
    Friend WithEvents UsrCmb_Tetel As usr_ComboKeresovel
    Friend WithEvents UsrCmb_TetelCsoport As usr_ComboKeresovel
    Friend WithEvents UsrCmb_Ugyfel As usr_ComboKeresovel
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents cmd_AnyagKarton As Button
    Friend WithEvents Usr_Info_label1 As usr_Info_label
    Friend WithEvents cmd_BeszerzesiAtlagarUjraszamol As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label5 As Label
    Friend WithEvents cmb_Penznem As ComboBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents chk_HibasSorokMegjelenitese As CheckBox
    Friend WithEvents cmb_TetelekVagySzolgaltatasok As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents tp_TetelesLista As TabPage
    Friend WithEvents tp_TetelreOsszevont As TabPage
    Friend WithEvents tp_TetelCsoportraOsszevont As TabPage
    Friend WithEvents tp_EgyediMezoreOsszevont As TabPage
    Friend WithEvents usrgrd_TetelreOsszevon As usr_datagridview
    Friend WithEvents usrgrd_TetelcsoportraOsszevon As usr_datagridview
    Friend WithEvents BindingNavigator1 As BindingNavigator
    Friend WithEvents cmb_EgyediMezore As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents usrgrd_EgyediMezoreOsszevon As usr_datagridview
    Friend WithEvents BindingNavigator2 As BindingNavigator
    Friend WithEvents tp_UgyfelreOsszevont As TabPage
    Friend WithEvents usrgrd_UgyfelreOsszevont As usr_datagridview
    Friend WithEvents object_bdcf567b_85bd_429e_a2c0_5353f99850aa As BindingNavigator
    Friend WithEvents Panel2 As Panel
    Friend WithEvents tp_ElabOsszesito As TabPage
    Friend WithEvents usrgrd_ElabOsszesito As usr_datagridview
    Friend WithEvents object_7e74b290_2ba3_4f5d_bcc0_dbf852108a10 As BindingNavigator
End Class
