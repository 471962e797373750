<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Telefon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Telefon))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tp_Hivasnaplo = New System.Windows.Forms.TabPage()
        Me.UsrGrd_HivasNaplo = New most.usr_datagridview()
        Me.tp_NemFogadottHivasok = New System.Windows.Forms.TabPage()
        Me.UsrGrd_NemFogadottHivasok = New most.usr_datagridview()
        Me.chk_CsakNemElertUgyfeleketMutassa = New System.Windows.Forms.CheckBox()
        Me.tp_Felhivandok = New System.Windows.Forms.TabPage()
        Me.UsrGrd_Felhivandok = New most.usr_datagridview()
        Me.tp_KimenoHivasInditasa = New System.Windows.Forms.TabPage()
        Me.pnl_Gombok = New System.Windows.Forms.Panel()
        Me.cmd_1 = New System.Windows.Forms.Button()
        Me.cmd_kettoskereszt = New System.Windows.Forms.Button()
        Me.cmd_2 = New System.Windows.Forms.Button()
        Me.cmd_0 = New System.Windows.Forms.Button()
        Me.cmd_3 = New System.Windows.Forms.Button()
        Me.cmd_csillag = New System.Windows.Forms.Button()
        Me.cmd_4 = New System.Windows.Forms.Button()
        Me.cmd_9 = New System.Windows.Forms.Button()
        Me.cmd_5 = New System.Windows.Forms.Button()
        Me.cmd_8 = New System.Windows.Forms.Button()
        Me.cmd_6 = New System.Windows.Forms.Button()
        Me.cmd_7 = New System.Windows.Forms.Button()
        Me.txt_KimenoHivasTelefonszam = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tp_Jelenlevok = New System.Windows.Forms.TabPage()
        Me.usrgrd_Jelenlevok = New most.usr_datagridview()
        Me.BindingNavigator2 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lnk_EsemenyListaTorlese = New System.Windows.Forms.LinkLabel()
        Me.txt_VoIpEsemenyek = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Hivas = New System.Windows.Forms.Button()
        Me.lnk_Kilepes = New System.Windows.Forms.LinkLabel()
        Me.cmd_Elozmenyek = New System.Windows.Forms.Button()
        Me.chk_NeZavarjanak = New System.Windows.Forms.CheckBox()
        Me.cmb_CsengetesiMod = New System.Windows.Forms.ComboBox()
        Me.cmd_Asatkapcsolat = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsl_AbtoStatusz = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsl_VoipKapcsolat = New System.Windows.Forms.ToolStripStatusLabel()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Usr_DatumTolIg = New most.usr_DatumTolIg()
        Me.tmr_Demo = New System.Windows.Forms.Timer(Me.components)
        Me.tmr_KimenioHivasBeepBeep = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbl_CsengetesiMod = New System.Windows.Forms.Label()
        Me.tmr_NincsAGepnelEszleles = New System.Windows.Forms.Timer(Me.components)
        Me.tmr_JelenlevokFrissitese = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.tp_Hivasnaplo.SuspendLayout()
        Me.tp_NemFogadottHivasok.SuspendLayout()
        Me.tp_Felhivandok.SuspendLayout()
        Me.tp_KimenoHivasInditasa.SuspendLayout()
        Me.pnl_Gombok.SuspendLayout()
        Me.tp_Jelenlevok.SuspendLayout()
        Me.usrgrd_Jelenlevok.SuspendLayout()
        CType(Me.BindingNavigator2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tp_Hivasnaplo)
        Me.TabControl1.Controls.Add(Me.tp_NemFogadottHivasok)
        Me.TabControl1.Controls.Add(Me.tp_Felhivandok)
        Me.TabControl1.Controls.Add(Me.tp_KimenoHivasInditasa)
        Me.TabControl1.Controls.Add(Me.tp_Jelenlevok)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 111)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1006, 444)
        Me.TabControl1.TabIndex = 0
        '
        'tp_Hivasnaplo
        '
        Me.tp_Hivasnaplo.Controls.Add(Me.UsrGrd_HivasNaplo)
        Me.tp_Hivasnaplo.Location = New System.Drawing.Point(4, 22)
        Me.tp_Hivasnaplo.Name = "tp_Hivasnaplo"
        Me.tp_Hivasnaplo.Padding = New System.Windows.Forms.Padding(10)
        Me.tp_Hivasnaplo.Size = New System.Drawing.Size(998, 418)
        Me.tp_Hivasnaplo.TabIndex = 3
        Me.tp_Hivasnaplo.Text = "Hívás napló"
        Me.tp_Hivasnaplo.UseVisualStyleBackColor = True
        '
        'UsrGrd_HivasNaplo
        '
        Me.UsrGrd_HivasNaplo.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_HivasNaplo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_HivasNaplo.Location = New System.Drawing.Point(10, 10)
        Me.UsrGrd_HivasNaplo.Name = "UsrGrd_HivasNaplo"
        Me.UsrGrd_HivasNaplo.Size = New System.Drawing.Size(978, 398)
        Me.UsrGrd_HivasNaplo.TabIndex = 1
        Me.UsrGrd_HivasNaplo.TorlesMegengedett = False
        '
        'tp_NemFogadottHivasok
        '
        Me.tp_NemFogadottHivasok.Controls.Add(Me.UsrGrd_NemFogadottHivasok)
        Me.tp_NemFogadottHivasok.Controls.Add(Me.chk_CsakNemElertUgyfeleketMutassa)
        Me.tp_NemFogadottHivasok.Location = New System.Drawing.Point(4, 22)
        Me.tp_NemFogadottHivasok.Name = "tp_NemFogadottHivasok"
        Me.tp_NemFogadottHivasok.Padding = New System.Windows.Forms.Padding(10)
        Me.tp_NemFogadottHivasok.Size = New System.Drawing.Size(998, 418)
        Me.tp_NemFogadottHivasok.TabIndex = 4
        Me.tp_NemFogadottHivasok.Text = "Nem fogadott hívások"
        Me.tp_NemFogadottHivasok.UseVisualStyleBackColor = True
        '
        'UsrGrd_NemFogadottHivasok
        '
        Me.UsrGrd_NemFogadottHivasok.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_NemFogadottHivasok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_NemFogadottHivasok.Location = New System.Drawing.Point(10, 67)
        Me.UsrGrd_NemFogadottHivasok.Name = "UsrGrd_NemFogadottHivasok"
        Me.UsrGrd_NemFogadottHivasok.Size = New System.Drawing.Size(978, 341)
        Me.UsrGrd_NemFogadottHivasok.TabIndex = 0
        Me.UsrGrd_NemFogadottHivasok.TorlesMegengedett = False
        '
        'chk_CsakNemElertUgyfeleketMutassa
        '
        Me.chk_CsakNemElertUgyfeleketMutassa.AutoSize = True
        Me.chk_CsakNemElertUgyfeleketMutassa.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_CsakNemElertUgyfeleketMutassa.Location = New System.Drawing.Point(10, 10)
        Me.chk_CsakNemElertUgyfeleketMutassa.Name = "chk_CsakNemElertUgyfeleketMutassa"
        Me.chk_CsakNemElertUgyfeleketMutassa.Padding = New System.Windows.Forms.Padding(0, 20, 0, 20)
        Me.chk_CsakNemElertUgyfeleketMutassa.Size = New System.Drawing.Size(978, 57)
        Me.chk_CsakNemElertUgyfeleketMutassa.TabIndex = 1
        Me.chk_CsakNemElertUgyfeleketMutassa.Text = "Csak a nem elért ügyfeleket mutassa"
        Me.chk_CsakNemElertUgyfeleketMutassa.UseVisualStyleBackColor = True
        '
        'tp_Felhivandok
        '
        Me.tp_Felhivandok.Controls.Add(Me.UsrGrd_Felhivandok)
        Me.tp_Felhivandok.Location = New System.Drawing.Point(4, 22)
        Me.tp_Felhivandok.Name = "tp_Felhivandok"
        Me.tp_Felhivandok.Size = New System.Drawing.Size(998, 418)
        Me.tp_Felhivandok.TabIndex = 6
        Me.tp_Felhivandok.Text = "Felhívandók"
        Me.tp_Felhivandok.UseVisualStyleBackColor = True
        '
        'UsrGrd_Felhivandok
        '
        Me.UsrGrd_Felhivandok.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_Felhivandok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_Felhivandok.Location = New System.Drawing.Point(0, 0)
        Me.UsrGrd_Felhivandok.Name = "UsrGrd_Felhivandok"
        Me.UsrGrd_Felhivandok.Size = New System.Drawing.Size(998, 418)
        Me.UsrGrd_Felhivandok.TabIndex = 0
        Me.UsrGrd_Felhivandok.TorlesMegengedett = False
        '
        'tp_KimenoHivasInditasa
        '
        Me.tp_KimenoHivasInditasa.Controls.Add(Me.pnl_Gombok)
        Me.tp_KimenoHivasInditasa.Controls.Add(Me.txt_KimenoHivasTelefonszam)
        Me.tp_KimenoHivasInditasa.Controls.Add(Me.Label7)
        Me.tp_KimenoHivasInditasa.Location = New System.Drawing.Point(4, 22)
        Me.tp_KimenoHivasInditasa.Name = "tp_KimenoHivasInditasa"
        Me.tp_KimenoHivasInditasa.Padding = New System.Windows.Forms.Padding(10)
        Me.tp_KimenoHivasInditasa.Size = New System.Drawing.Size(998, 418)
        Me.tp_KimenoHivasInditasa.TabIndex = 1
        Me.tp_KimenoHivasInditasa.Text = "Tárcsázó"
        Me.tp_KimenoHivasInditasa.UseVisualStyleBackColor = True
        '
        'pnl_Gombok
        '
        Me.pnl_Gombok.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnl_Gombok.Controls.Add(Me.cmd_1)
        Me.pnl_Gombok.Controls.Add(Me.cmd_kettoskereszt)
        Me.pnl_Gombok.Controls.Add(Me.cmd_2)
        Me.pnl_Gombok.Controls.Add(Me.cmd_0)
        Me.pnl_Gombok.Controls.Add(Me.cmd_3)
        Me.pnl_Gombok.Controls.Add(Me.cmd_csillag)
        Me.pnl_Gombok.Controls.Add(Me.cmd_4)
        Me.pnl_Gombok.Controls.Add(Me.cmd_9)
        Me.pnl_Gombok.Controls.Add(Me.cmd_5)
        Me.pnl_Gombok.Controls.Add(Me.cmd_8)
        Me.pnl_Gombok.Controls.Add(Me.cmd_6)
        Me.pnl_Gombok.Controls.Add(Me.cmd_7)
        Me.pnl_Gombok.Location = New System.Drawing.Point(31, 82)
        Me.pnl_Gombok.Name = "pnl_Gombok"
        Me.pnl_Gombok.Size = New System.Drawing.Size(278, 323)
        Me.pnl_Gombok.TabIndex = 16
        '
        'cmd_1
        '
        Me.cmd_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_1.Location = New System.Drawing.Point(13, 16)
        Me.cmd_1.Name = "cmd_1"
        Me.cmd_1.Size = New System.Drawing.Size(80, 69)
        Me.cmd_1.TabIndex = 4
        Me.cmd_1.Text = "1"
        Me.cmd_1.UseVisualStyleBackColor = True
        '
        'cmd_kettoskereszt
        '
        Me.cmd_kettoskereszt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_kettoskereszt.Location = New System.Drawing.Point(185, 241)
        Me.cmd_kettoskereszt.Name = "cmd_kettoskereszt"
        Me.cmd_kettoskereszt.Size = New System.Drawing.Size(80, 69)
        Me.cmd_kettoskereszt.TabIndex = 15
        Me.cmd_kettoskereszt.Text = "#"
        Me.cmd_kettoskereszt.UseVisualStyleBackColor = True
        '
        'cmd_2
        '
        Me.cmd_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_2.Location = New System.Drawing.Point(99, 16)
        Me.cmd_2.Name = "cmd_2"
        Me.cmd_2.Size = New System.Drawing.Size(80, 69)
        Me.cmd_2.TabIndex = 5
        Me.cmd_2.Text = "2"
        Me.cmd_2.UseVisualStyleBackColor = True
        '
        'cmd_0
        '
        Me.cmd_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_0.Location = New System.Drawing.Point(99, 241)
        Me.cmd_0.Name = "cmd_0"
        Me.cmd_0.Size = New System.Drawing.Size(80, 69)
        Me.cmd_0.TabIndex = 14
        Me.cmd_0.Text = "0"
        Me.cmd_0.UseVisualStyleBackColor = True
        '
        'cmd_3
        '
        Me.cmd_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_3.Location = New System.Drawing.Point(185, 16)
        Me.cmd_3.Name = "cmd_3"
        Me.cmd_3.Size = New System.Drawing.Size(80, 69)
        Me.cmd_3.TabIndex = 6
        Me.cmd_3.Text = "3"
        Me.cmd_3.UseVisualStyleBackColor = True
        '
        'cmd_csillag
        '
        Me.cmd_csillag.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_csillag.Location = New System.Drawing.Point(13, 241)
        Me.cmd_csillag.Name = "cmd_csillag"
        Me.cmd_csillag.Size = New System.Drawing.Size(80, 69)
        Me.cmd_csillag.TabIndex = 13
        Me.cmd_csillag.Tag = ""
        Me.cmd_csillag.Text = "*"
        Me.cmd_csillag.UseVisualStyleBackColor = True
        '
        'cmd_4
        '
        Me.cmd_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_4.Location = New System.Drawing.Point(13, 91)
        Me.cmd_4.Name = "cmd_4"
        Me.cmd_4.Size = New System.Drawing.Size(80, 69)
        Me.cmd_4.TabIndex = 7
        Me.cmd_4.Text = "4"
        Me.cmd_4.UseVisualStyleBackColor = True
        '
        'cmd_9
        '
        Me.cmd_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_9.Location = New System.Drawing.Point(185, 166)
        Me.cmd_9.Name = "cmd_9"
        Me.cmd_9.Size = New System.Drawing.Size(80, 69)
        Me.cmd_9.TabIndex = 12
        Me.cmd_9.Text = "9"
        Me.cmd_9.UseVisualStyleBackColor = True
        '
        'cmd_5
        '
        Me.cmd_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_5.Location = New System.Drawing.Point(99, 91)
        Me.cmd_5.Name = "cmd_5"
        Me.cmd_5.Size = New System.Drawing.Size(80, 69)
        Me.cmd_5.TabIndex = 8
        Me.cmd_5.Text = "5"
        Me.cmd_5.UseVisualStyleBackColor = True
        '
        'cmd_8
        '
        Me.cmd_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_8.Location = New System.Drawing.Point(99, 166)
        Me.cmd_8.Name = "cmd_8"
        Me.cmd_8.Size = New System.Drawing.Size(80, 69)
        Me.cmd_8.TabIndex = 11
        Me.cmd_8.Text = "8"
        Me.cmd_8.UseVisualStyleBackColor = True
        '
        'cmd_6
        '
        Me.cmd_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_6.Location = New System.Drawing.Point(185, 91)
        Me.cmd_6.Name = "cmd_6"
        Me.cmd_6.Size = New System.Drawing.Size(80, 69)
        Me.cmd_6.TabIndex = 9
        Me.cmd_6.Text = "6"
        Me.cmd_6.UseVisualStyleBackColor = True
        '
        'cmd_7
        '
        Me.cmd_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_7.Location = New System.Drawing.Point(13, 166)
        Me.cmd_7.Name = "cmd_7"
        Me.cmd_7.Size = New System.Drawing.Size(80, 69)
        Me.cmd_7.TabIndex = 10
        Me.cmd_7.Text = "7"
        Me.cmd_7.UseVisualStyleBackColor = True
        '
        'txt_KimenoHivasTelefonszam
        '
        Me.txt_KimenoHivasTelefonszam.Location = New System.Drawing.Point(30, 40)
        Me.txt_KimenoHivasTelefonszam.Name = "txt_KimenoHivasTelefonszam"
        Me.txt_KimenoHivasTelefonszam.Size = New System.Drawing.Size(279, 20)
        Me.txt_KimenoHivasTelefonszam.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(28, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Telefonszám:"
        '
        'tp_Jelenlevok
        '
        Me.tp_Jelenlevok.Controls.Add(Me.usrgrd_Jelenlevok)
        Me.tp_Jelenlevok.Location = New System.Drawing.Point(4, 22)
        Me.tp_Jelenlevok.Name = "tp_Jelenlevok"
        Me.tp_Jelenlevok.Size = New System.Drawing.Size(998, 418)
        Me.tp_Jelenlevok.TabIndex = 7
        Me.tp_Jelenlevok.Text = "Jelenlévők"
        Me.tp_Jelenlevok.UseVisualStyleBackColor = True
        '
        'usrgrd_Jelenlevok
        '
        Me.usrgrd_Jelenlevok.BackColor = System.Drawing.Color.Transparent
        Me.usrgrd_Jelenlevok.Controls.Add(Me.BindingNavigator2)
        Me.usrgrd_Jelenlevok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usrgrd_Jelenlevok.Location = New System.Drawing.Point(0, 0)
        Me.usrgrd_Jelenlevok.Name = "usrgrd_Jelenlevok"
        Me.usrgrd_Jelenlevok.Size = New System.Drawing.Size(998, 418)
        Me.usrgrd_Jelenlevok.TabIndex = 2
        Me.usrgrd_Jelenlevok.TorlesMegengedett = False
        '
        'BindingNavigator2
        '
        Me.BindingNavigator2.AddNewItem = Nothing
        Me.BindingNavigator2.AutoSize = False
        Me.BindingNavigator2.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator2.CountItem = Nothing
        Me.BindingNavigator2.DeleteItem = Nothing
        Me.BindingNavigator2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BindingNavigator2.Location = New System.Drawing.Point(0, 393)
        Me.BindingNavigator2.MoveFirstItem = Nothing
        Me.BindingNavigator2.MoveLastItem = Nothing
        Me.BindingNavigator2.MoveNextItem = Nothing
        Me.BindingNavigator2.MovePreviousItem = Nothing
        Me.BindingNavigator2.Name = "BindingNavigator2"
        Me.BindingNavigator2.PositionItem = Nothing
        Me.BindingNavigator2.Size = New System.Drawing.Size(998, 25)
        Me.BindingNavigator2.TabIndex = 4
        Me.BindingNavigator2.Text = "BindingNavigator1"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lnk_EsemenyListaTorlese)
        Me.TabPage1.Controls.Add(Me.txt_VoIpEsemenyek)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(998, 418)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "VoIP események"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lnk_EsemenyListaTorlese
        '
        Me.lnk_EsemenyListaTorlese.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_EsemenyListaTorlese.AutoSize = True
        Me.lnk_EsemenyListaTorlese.Location = New System.Drawing.Point(8, 393)
        Me.lnk_EsemenyListaTorlese.Name = "lnk_EsemenyListaTorlese"
        Me.lnk_EsemenyListaTorlese.Size = New System.Drawing.Size(105, 13)
        Me.lnk_EsemenyListaTorlese.TabIndex = 1
        Me.lnk_EsemenyListaTorlese.TabStop = True
        Me.lnk_EsemenyListaTorlese.Text = "Esemény lista törlése"
        Me.ToolTip1.SetToolTip(Me.lnk_EsemenyListaTorlese, "Fenti szövegdobozban látható bejegyzések eltávolítása.")
        '
        'txt_VoIpEsemenyek
        '
        Me.txt_VoIpEsemenyek.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_VoIpEsemenyek.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_VoIpEsemenyek.Location = New System.Drawing.Point(11, 8)
        Me.txt_VoIpEsemenyek.Margin = New System.Windows.Forms.Padding(30)
        Me.txt_VoIpEsemenyek.Multiline = True
        Me.txt_VoIpEsemenyek.Name = "txt_VoIpEsemenyek"
        Me.txt_VoIpEsemenyek.ReadOnly = True
        Me.txt_VoIpEsemenyek.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_VoIpEsemenyek.Size = New System.Drawing.Size(977, 379)
        Me.txt_VoIpEsemenyek.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txt_VoIpEsemenyek, "Működéssel kapcsolatos háttéresemények melyek hibakeresés esetén lehetnek fontosak" &
        ".")
        '
        'cmd_Hivas
        '
        Me.cmd_Hivas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Hivas.BackColor = System.Drawing.Color.LimeGreen
        Me.cmd_Hivas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Hivas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_Hivas.ForeColor = System.Drawing.Color.White
        Me.cmd_Hivas.Image = CType(resources.GetObject("cmd_Hivas.Image"), System.Drawing.Image)
        Me.cmd_Hivas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Hivas.Location = New System.Drawing.Point(12, 573)
        Me.cmd_Hivas.Name = "cmd_Hivas"
        Me.cmd_Hivas.Padding = New System.Windows.Forms.Padding(10)
        Me.cmd_Hivas.Size = New System.Drawing.Size(142, 88)
        Me.cmd_Hivas.TabIndex = 3
        Me.cmd_Hivas.Text = "Hívás indít"
        Me.cmd_Hivas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Hivas, "Kimenő hívás indítása a kijelölt sorra.")
        Me.cmd_Hivas.UseVisualStyleBackColor = False
        '
        'lnk_Kilepes
        '
        Me.lnk_Kilepes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_Kilepes.Image = CType(resources.GetObject("lnk_Kilepes.Image"), System.Drawing.Image)
        Me.lnk_Kilepes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnk_Kilepes.Location = New System.Drawing.Point(931, 19)
        Me.lnk_Kilepes.Name = "lnk_Kilepes"
        Me.lnk_Kilepes.Size = New System.Drawing.Size(61, 19)
        Me.lnk_Kilepes.TabIndex = 2
        Me.lnk_Kilepes.TabStop = True
        Me.lnk_Kilepes.Text = "Kilépés"
        Me.lnk_Kilepes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lnk_Kilepes, "Kijelentkezés a vonalról és ablak bezárása.")
        '
        'cmd_Elozmenyek
        '
        Me.cmd_Elozmenyek.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Elozmenyek.BackColor = System.Drawing.Color.DodgerBlue
        Me.cmd_Elozmenyek.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Elozmenyek.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_Elozmenyek.ForeColor = System.Drawing.Color.White
        Me.cmd_Elozmenyek.Image = CType(resources.GetObject("cmd_Elozmenyek.Image"), System.Drawing.Image)
        Me.cmd_Elozmenyek.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Elozmenyek.Location = New System.Drawing.Point(160, 573)
        Me.cmd_Elozmenyek.Name = "cmd_Elozmenyek"
        Me.cmd_Elozmenyek.Padding = New System.Windows.Forms.Padding(10)
        Me.cmd_Elozmenyek.Size = New System.Drawing.Size(142, 88)
        Me.cmd_Elozmenyek.TabIndex = 5
        Me.cmd_Elozmenyek.Text = "Előzmények"
        Me.cmd_Elozmenyek.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Elozmenyek, "Telefonszámhoz tartozó hívások jegyzetei")
        Me.cmd_Elozmenyek.UseVisualStyleBackColor = False
        '
        'chk_NeZavarjanak
        '
        Me.chk_NeZavarjanak.AutoSize = True
        Me.chk_NeZavarjanak.Location = New System.Drawing.Point(24, 72)
        Me.chk_NeZavarjanak.Name = "chk_NeZavarjanak"
        Me.chk_NeZavarjanak.Size = New System.Drawing.Size(143, 17)
        Me.chk_NeZavarjanak.TabIndex = 3
        Me.chk_NeZavarjanak.Text = "Ne zavarjanak üzemmód"
        Me.ToolTip1.SetToolTip(Me.chk_NeZavarjanak, "Bejövő hívás esetén nem történik csengetés, nincs felbukkanó ablak, rejtve marad a" &
        " hívás.")
        Me.chk_NeZavarjanak.UseVisualStyleBackColor = True
        '
        'cmb_CsengetesiMod
        '
        Me.cmb_CsengetesiMod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CsengetesiMod.FormattingEnabled = True
        Me.cmb_CsengetesiMod.Items.AddRange(New Object() {"Normál csengetés", "Csak egyszer cseng", "Nem cseng"})
        Me.cmb_CsengetesiMod.Location = New System.Drawing.Point(24, 40)
        Me.cmb_CsengetesiMod.Name = "cmb_CsengetesiMod"
        Me.cmb_CsengetesiMod.Size = New System.Drawing.Size(185, 21)
        Me.cmb_CsengetesiMod.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmb_CsengetesiMod, "A vizuális jelzés megtartása mellett a csengetés módja.")
        '
        'cmd_Asatkapcsolat
        '
        Me.cmd_Asatkapcsolat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Asatkapcsolat.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.cmd_Asatkapcsolat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Asatkapcsolat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_Asatkapcsolat.ForeColor = System.Drawing.Color.White
        Me.cmd_Asatkapcsolat.Image = CType(resources.GetObject("cmd_Asatkapcsolat.Image"), System.Drawing.Image)
        Me.cmd_Asatkapcsolat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Asatkapcsolat.Location = New System.Drawing.Point(308, 573)
        Me.cmd_Asatkapcsolat.Name = "cmd_Asatkapcsolat"
        Me.cmd_Asatkapcsolat.Padding = New System.Windows.Forms.Padding(10)
        Me.cmd_Asatkapcsolat.Size = New System.Drawing.Size(142, 88)
        Me.cmd_Asatkapcsolat.TabIndex = 7
        Me.cmd_Asatkapcsolat.Text = "Adatkapcsolat"
        Me.cmd_Asatkapcsolat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Asatkapcsolat, "Telefonszámhoz tartozó hívások jegyzetei")
        Me.cmd_Asatkapcsolat.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsl_AbtoStatusz, Me.tsl_VoipKapcsolat})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 679)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1030, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsl_AbtoStatusz
        '
        Me.tsl_AbtoStatusz.Name = "tsl_AbtoStatusz"
        Me.tsl_AbtoStatusz.Size = New System.Drawing.Size(16, 17)
        Me.tsl_AbtoStatusz.Text = "..."
        '
        'tsl_VoipKapcsolat
        '
        Me.tsl_VoipKapcsolat.Name = "tsl_VoipKapcsolat"
        Me.tsl_VoipKapcsolat.Size = New System.Drawing.Size(92, 17)
        Me.tsl_VoipKapcsolat.Text = "VoIP kapcsolat..."
        Me.tsl_VoipKapcsolat.ToolTipText = "VoIP kapcsolat kiválasztása."
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Telefon - ZaldaVik MOST "
        Me.NotifyIcon1.Visible = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.AutoSize = False
        Me.BindingNavigator1.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator1.CountItem = Nothing
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 357)
        Me.BindingNavigator1.MoveFirstItem = Nothing
        Me.BindingNavigator1.MoveLastItem = Nothing
        Me.BindingNavigator1.MoveNextItem = Nothing
        Me.BindingNavigator1.MovePreviousItem = Nothing
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Nothing
        Me.BindingNavigator1.Size = New System.Drawing.Size(781, 25)
        Me.BindingNavigator1.TabIndex = 4
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lnk_Kilepes)
        Me.GroupBox1.Controls.Add(Me.Usr_DatumTolIg)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1006, 93)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'Usr_DatumTolIg
        '
        Me.Usr_DatumTolIg.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg.Location = New System.Drawing.Point(15, 19)
        Me.Usr_DatumTolIg.Name = "Usr_DatumTolIg"
        Me.Usr_DatumTolIg.Size = New System.Drawing.Size(221, 60)
        Me.Usr_DatumTolIg.TabIndex = 1
        '
        'tmr_KimenioHivasBeepBeep
        '
        Me.tmr_KimenioHivasBeepBeep.Interval = 4000
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cmb_CsengetesiMod)
        Me.GroupBox2.Controls.Add(Me.lbl_CsengetesiMod)
        Me.GroupBox2.Controls.Add(Me.chk_NeZavarjanak)
        Me.GroupBox2.Location = New System.Drawing.Point(479, 568)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(535, 96)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Funkciók"
        '
        'lbl_CsengetesiMod
        '
        Me.lbl_CsengetesiMod.AutoSize = True
        Me.lbl_CsengetesiMod.Location = New System.Drawing.Point(24, 24)
        Me.lbl_CsengetesiMod.Name = "lbl_CsengetesiMod"
        Me.lbl_CsengetesiMod.Size = New System.Drawing.Size(85, 13)
        Me.lbl_CsengetesiMod.TabIndex = 4
        Me.lbl_CsengetesiMod.Text = "Csengetési mód:"
        '
        'tmr_NincsAGepnelEszleles
        '
        Me.tmr_NincsAGepnelEszleles.Interval = 1000
        '
        'tmr_JelenlevokFrissitese
        '
        Me.tmr_JelenlevokFrissitese.Interval = 3000
        '
        'frm_Telefon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1030, 701)
        Me.Controls.Add(Me.cmd_Asatkapcsolat)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmd_Elozmenyek)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmd_Hivas)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Telefon"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Telefon"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.TabControl1.ResumeLayout(False)
        Me.tp_Hivasnaplo.ResumeLayout(False)
        Me.tp_NemFogadottHivasok.ResumeLayout(False)
        Me.tp_NemFogadottHivasok.PerformLayout()
        Me.tp_Felhivandok.ResumeLayout(False)
        Me.tp_KimenoHivasInditasa.ResumeLayout(False)
        Me.tp_KimenoHivasInditasa.PerformLayout()
        Me.pnl_Gombok.ResumeLayout(False)
        Me.tp_Jelenlevok.ResumeLayout(False)
        Me.usrgrd_Jelenlevok.ResumeLayout(False)
        Me.usrgrd_Jelenlevok.PerformLayout()
        CType(Me.BindingNavigator2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents tp_KimenoHivasInditasa As TabPage
    Friend WithEvents txt_KimenoHivasTelefonszam As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents tp_Hivasnaplo As TabPage
    Friend WithEvents UsrGrd_HivasNaplo As usr_datagridview
    Friend WithEvents BindingNavigator1 As BindingNavigator
    Friend WithEvents tsl_AbtoStatusz As ToolStripStatusLabel
    Friend WithEvents tp_NemFogadottHivasok As TabPage
    Friend WithEvents Usr_DatumTolIg As usr_DatumTolIg
    Friend WithEvents UsrGrd_NemFogadottHivasok As usr_datagridview
    Friend WithEvents cmd_kettoskereszt As Button
    Friend WithEvents cmd_0 As Button
    Friend WithEvents cmd_csillag As Button
    Friend WithEvents cmd_9 As Button
    Friend WithEvents cmd_8 As Button
    Friend WithEvents cmd_7 As Button
    Friend WithEvents cmd_6 As Button
    Friend WithEvents cmd_5 As Button
    Friend WithEvents cmd_4 As Button
    Friend WithEvents cmd_3 As Button
    Friend WithEvents cmd_2 As Button
    Friend WithEvents cmd_1 As Button
    Friend WithEvents cmd_Hivas As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lnk_Kilepes As LinkLabel
    Friend WithEvents tsl_VoipKapcsolat As ToolStripStatusLabel
    Friend WithEvents tmr_Demo As Timer
    Friend WithEvents pnl_Gombok As Panel
    Friend WithEvents tmr_KimenioHivasBeepBeep As Timer
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents txt_VoIpEsemenyek As TextBox
    Friend WithEvents lnk_EsemenyListaTorlese As LinkLabel
    Friend WithEvents cmd_Elozmenyek As Button
    Friend WithEvents chk_NeZavarjanak As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents cmb_CsengetesiMod As ComboBox
    Friend WithEvents lbl_CsengetesiMod As Label
    Friend WithEvents cmd_Asatkapcsolat As Button
    Friend WithEvents tp_Felhivandok As TabPage
    Friend WithEvents UsrGrd_Felhivandok As usr_datagridview
    Friend WithEvents tp_Jelenlevok As TabPage
    Friend WithEvents usrgrd_Jelenlevok As usr_datagridview
    Friend WithEvents BindingNavigator2 As BindingNavigator
    Friend WithEvents tmr_NincsAGepnelEszleles As Timer
    Friend WithEvents tmr_JelenlevokFrissitese As Timer
    Friend WithEvents chk_CsakNemElertUgyfeleketMutassa As CheckBox
End Class
