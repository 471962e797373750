<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_X_EmailKuldese
    Inherits System.Windows.Forms.Form

    'Form felülbírálja a Dispose metódust az összetevők listájának tisztításához.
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

    'A Windows Form-tervezőhöz szükséges
    Private components As System.ComponentModel.IContainer

    'MJEGYZÉS: a következő eljárás szükséges a Windows Form-tervezőhöz
    'Windows Form-tervezővel módosítható.  
    'A kódszerkesztőben ne módosítsa.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_X_EmailKuldese))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lstbox_csatoltFileneve = New System.Windows.Forms.ListBox()
        Me.lnk_Megtekint = New System.Windows.Forms.LinkLabel()
        Me.lnk_CsomagosszesitoSzovege = New System.Windows.Forms.LinkLabel()
        Me.lnk_SzovegMentese = New System.Windows.Forms.LinkLabel()
        Me.lbl_CsatoltFilemerete = New System.Windows.Forms.Label()
        Me.lnk_csatoltFilemellozese = New System.Windows.Forms.LinkLabel()
        Me.lnk_Csatolas = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Targy = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdo_EgyEmailTobbCimzettel = New System.Windows.Forms.RadioButton()
        Me.rdo_TobbEmeailEgyesevel = New System.Windows.Forms.RadioButton()
        Me.lnk_Uj = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lst_EmailCimlista = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbl_Info = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tp_Utemezes = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nud_BlokkokEmailekSzama = New System.Windows.Forms.NumericUpDown()
        Me.nud_BlokkokkesleltetesMp = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.UsrRichText_Szoveg = New most.usr_RichTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.tp_Utemezes.SuspendLayout()
        CType(Me.nud_BlokkokEmailekSzama, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BlokkokkesleltetesMp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.tp_Utemezes)
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1054, 456)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lstbox_csatoltFileneve)
        Me.TabPage1.Controls.Add(Me.lnk_Megtekint)
        Me.TabPage1.Controls.Add(Me.lnk_CsomagosszesitoSzovege)
        Me.TabPage1.Controls.Add(Me.lnk_SzovegMentese)
        Me.TabPage1.Controls.Add(Me.UsrRichText_Szoveg)
        Me.TabPage1.Controls.Add(Me.lbl_CsatoltFilemerete)
        Me.TabPage1.Controls.Add(Me.lnk_csatoltFilemellozese)
        Me.TabPage1.Controls.Add(Me.lnk_Csatolas)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txt_Targy)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1046, 430)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Email"
        Me.ToolTip1.SetToolTip(Me.TabPage1, "Rögzítés alapértelmezettként")
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lstbox_csatoltFileneve
        '
        Me.lstbox_csatoltFileneve.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstbox_csatoltFileneve.FormattingEnabled = True
        Me.lstbox_csatoltFileneve.Location = New System.Drawing.Point(24, 88)
        Me.lstbox_csatoltFileneve.Name = "lstbox_csatoltFileneve"
        Me.lstbox_csatoltFileneve.Size = New System.Drawing.Size(998, 69)
        Me.lstbox_csatoltFileneve.TabIndex = 12
        '
        'lnk_Megtekint
        '
        Me.lnk_Megtekint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_Megtekint.AutoSize = True
        Me.lnk_Megtekint.Location = New System.Drawing.Point(970, 72)
        Me.lnk_Megtekint.Name = "lnk_Megtekint"
        Me.lnk_Megtekint.Size = New System.Drawing.Size(54, 13)
        Me.lnk_Megtekint.TabIndex = 11
        Me.lnk_Megtekint.TabStop = True
        Me.lnk_Megtekint.Text = "Megtekint"
        Me.ToolTip1.SetToolTip(Me.lnk_Megtekint, "Aktuális fájl megnyitása alapértelmezett programmal.")
        '
        'lnk_CsomagosszesitoSzovege
        '
        Me.lnk_CsomagosszesitoSzovege.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_CsomagosszesitoSzovege.Location = New System.Drawing.Point(816, 392)
        Me.lnk_CsomagosszesitoSzovege.Name = "lnk_CsomagosszesitoSzovege"
        Me.lnk_CsomagosszesitoSzovege.Size = New System.Drawing.Size(208, 16)
        Me.lnk_CsomagosszesitoSzovege.TabIndex = 10
        Me.lnk_CsomagosszesitoSzovege.TabStop = True
        Me.lnk_CsomagosszesitoSzovege.Text = "Csomagértesítő alapszövege"
        Me.lnk_CsomagosszesitoSzovege.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lnk_CsomagosszesitoSzovege.Visible = False
        '
        'lnk_SzovegMentese
        '
        Me.lnk_SzovegMentese.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_SzovegMentese.AutoSize = True
        Me.lnk_SzovegMentese.Location = New System.Drawing.Point(21, 392)
        Me.lnk_SzovegMentese.Name = "lnk_SzovegMentese"
        Me.lnk_SzovegMentese.Size = New System.Drawing.Size(42, 13)
        Me.lnk_SzovegMentese.TabIndex = 9
        Me.lnk_SzovegMentese.TabStop = True
        Me.lnk_SzovegMentese.Text = "Mentés"
        Me.lnk_SzovegMentese.Visible = False
        '
        'lbl_CsatoltFilemerete
        '
        Me.lbl_CsatoltFilemerete.AutoSize = True
        Me.lbl_CsatoltFilemerete.Location = New System.Drawing.Point(21, 160)
        Me.lbl_CsatoltFilemerete.Name = "lbl_CsatoltFilemerete"
        Me.lbl_CsatoltFilemerete.Size = New System.Drawing.Size(36, 13)
        Me.lbl_CsatoltFilemerete.TabIndex = 7
        Me.lbl_CsatoltFilemerete.Text = "0 byte"
        '
        'lnk_csatoltFilemellozese
        '
        Me.lnk_csatoltFilemellozese.AutoSize = True
        Me.lnk_csatoltFilemellozese.Location = New System.Drawing.Point(96, 72)
        Me.lnk_csatoltFilemellozese.Name = "lnk_csatoltFilemellozese"
        Me.lnk_csatoltFilemellozese.Size = New System.Drawing.Size(46, 13)
        Me.lnk_csatoltFilemellozese.TabIndex = 6
        Me.lnk_csatoltFilemellozese.TabStop = True
        Me.lnk_csatoltFilemellozese.Text = "Eltávolít"
        Me.ToolTip1.SetToolTip(Me.lnk_csatoltFilemellozese, "Csatolt fájl törlése a küldendők listájáról.")
        '
        'lnk_Csatolas
        '
        Me.lnk_Csatolas.AutoSize = True
        Me.lnk_Csatolas.Location = New System.Drawing.Point(24, 72)
        Me.lnk_Csatolas.Name = "lnk_Csatolas"
        Me.lnk_Csatolas.Size = New System.Drawing.Size(71, 13)
        Me.lnk_Csatolas.TabIndex = 3
        Me.lnk_Csatolas.TabStop = True
        Me.lnk_Csatolas.Text = "Fájl csatolása"
        Me.ToolTip1.SetToolTip(Me.lnk_Csatolas, "Új fájl felvétele a küldendők, csatolt fájlok listájára.")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 187)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Üzenet szövege:"
        '
        'txt_Targy
        '
        Me.txt_Targy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Targy.Location = New System.Drawing.Point(24, 40)
        Me.txt_Targy.Name = "txt_Targy"
        Me.txt_Targy.Size = New System.Drawing.Size(998, 20)
        Me.txt_Targy.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tárgy:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.lnk_Uj)
        Me.TabPage2.Controls.Add(Me.LinkLabel1)
        Me.TabPage2.Controls.Add(Me.lst_EmailCimlista)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1046, 430)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Címlista"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.rdo_EgyEmailTobbCimzettel)
        Me.GroupBox1.Controls.Add(Me.rdo_TobbEmeailEgyesevel)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 316)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1002, 91)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Csoportosítás"
        '
        'rdo_EgyEmailTobbCimzettel
        '
        Me.rdo_EgyEmailTobbCimzettel.AutoSize = True
        Me.rdo_EgyEmailTobbCimzettel.Location = New System.Drawing.Point(23, 51)
        Me.rdo_EgyEmailTobbCimzettel.Name = "rdo_EgyEmailTobbCimzettel"
        Me.rdo_EgyEmailTobbCimzettel.Size = New System.Drawing.Size(311, 17)
        Me.rdo_EgyEmailTobbCimzettel.TabIndex = 1
        Me.rdo_EgyEmailTobbCimzettel.Text = "Egy email legyen kiküldve, a címzettek látják egymás címeit."
        Me.rdo_EgyEmailTobbCimzettel.UseVisualStyleBackColor = True
        '
        'rdo_TobbEmeailEgyesevel
        '
        Me.rdo_TobbEmeailEgyesevel.AutoSize = True
        Me.rdo_TobbEmeailEgyesevel.Checked = True
        Me.rdo_TobbEmeailEgyesevel.Location = New System.Drawing.Point(23, 28)
        Me.rdo_TobbEmeailEgyesevel.Name = "rdo_TobbEmeailEgyesevel"
        Me.rdo_TobbEmeailEgyesevel.Size = New System.Drawing.Size(320, 17)
        Me.rdo_TobbEmeailEgyesevel.TabIndex = 0
        Me.rdo_TobbEmeailEgyesevel.TabStop = True
        Me.rdo_TobbEmeailEgyesevel.Text = "Minden címzett külön emailt kapjon, nem látják egymás címeit."
        Me.rdo_TobbEmeailEgyesevel.UseVisualStyleBackColor = True
        '
        'lnk_Uj
        '
        Me.lnk_Uj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_Uj.AutoSize = True
        Me.lnk_Uj.Location = New System.Drawing.Point(136, 290)
        Me.lnk_Uj.Name = "lnk_Uj"
        Me.lnk_Uj.Size = New System.Drawing.Size(38, 13)
        Me.lnk_Uj.TabIndex = 3
        Me.lnk_Uj.TabStop = True
        Me.lnk_Uj.Text = "Új cím"
        Me.ToolTip1.SetToolTip(Me.lnk_Uj, "Új email cím felvétele a címlistába.")
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(24, 290)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(102, 13)
        Me.LinkLabel1.TabIndex = 2
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Aktuális eltávolítása"
        '
        'lst_EmailCimlista
        '
        Me.lst_EmailCimlista.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lst_EmailCimlista.FormattingEnabled = True
        Me.lst_EmailCimlista.Location = New System.Drawing.Point(24, 40)
        Me.lst_EmailCimlista.Name = "lst_EmailCimlista"
        Me.lst_EmailCimlista.Size = New System.Drawing.Size(312, 238)
        Me.lst_EmailCimlista.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(260, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Email címek ahová az üzenet ki lesz küldve:"
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Megsem.Location = New System.Drawing.Point(802, 526)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 1
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Ablak bezárása üzenet küldése nélkül.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Image = CType(resources.GetObject("cmd_Rendben.Image"), System.Drawing.Image)
        Me.cmd_Rendben.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.cmd_Rendben.Location = New System.Drawing.Point(938, 526)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(128, 47)
        Me.cmd_Rendben.TabIndex = 2
        Me.cmd_Rendben.Text = "Küld"
        Me.cmd_Rendben.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Üzenetek kiküldése.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(16, 488)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(1054, 24)
        Me.ProgressBar1.TabIndex = 7
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lbl_Info
        '
        Me.lbl_Info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Info.AutoSize = True
        Me.lbl_Info.Location = New System.Drawing.Point(13, 543)
        Me.lbl_Info.Name = "lbl_Info"
        Me.lbl_Info.Size = New System.Drawing.Size(207, 13)
        Me.lbl_Info.TabIndex = 8
        Me.lbl_Info.Text = "Az üzenet összesen 0 címre lesz kiküldve."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 597)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1083, 22)
        Me.StatusStrip1.TabIndex = 9
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(1068, 17)
        Me.ToolStripStatusLabel1.Spring = True
        '
        'tp_Utemezes
        '
        Me.tp_Utemezes.Controls.Add(Me.Label6)
        Me.tp_Utemezes.Controls.Add(Me.nud_BlokkokkesleltetesMp)
        Me.tp_Utemezes.Controls.Add(Me.Label5)
        Me.tp_Utemezes.Controls.Add(Me.nud_BlokkokEmailekSzama)
        Me.tp_Utemezes.Controls.Add(Me.Label3)
        Me.tp_Utemezes.Location = New System.Drawing.Point(4, 22)
        Me.tp_Utemezes.Name = "tp_Utemezes"
        Me.tp_Utemezes.Size = New System.Drawing.Size(1046, 430)
        Me.tp_Utemezes.TabIndex = 2
        Me.tp_Utemezes.Text = "Ütemezés"
        Me.tp_Utemezes.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(340, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Egy blokkban késleltetés nélkül kiküldhető emailek száma:"
        '
        'nud_BlokkokEmailekSzama
        '
        Me.nud_BlokkokEmailekSzama.Location = New System.Drawing.Point(24, 40)
        Me.nud_BlokkokEmailekSzama.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_BlokkokEmailekSzama.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_BlokkokEmailekSzama.Name = "nud_BlokkokEmailekSzama"
        Me.nud_BlokkokEmailekSzama.Size = New System.Drawing.Size(120, 20)
        Me.nud_BlokkokEmailekSzama.TabIndex = 1
        Me.nud_BlokkokEmailekSzama.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_BlokkokkesleltetesMp
        '
        Me.nud_BlokkokkesleltetesMp.DecimalPlaces = 2
        Me.nud_BlokkokkesleltetesMp.Location = New System.Drawing.Point(24, 88)
        Me.nud_BlokkokkesleltetesMp.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.nud_BlokkokkesleltetesMp.Name = "nud_BlokkokkesleltetesMp"
        Me.nud_BlokkokkesleltetesMp.Size = New System.Drawing.Size(120, 20)
        Me.nud_BlokkokkesleltetesMp.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(250, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Blokkok közötti késleltetés másodpercben:"
        '
        'UsrRichText_Szoveg
        '
        Me.UsrRichText_Szoveg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UsrRichText_Szoveg.BackColor = System.Drawing.SystemColors.Window
        Me.UsrRichText_Szoveg.Location = New System.Drawing.Point(22, 203)
        Me.UsrRichText_Szoveg.Name = "UsrRichText_Szoveg"
        Me.UsrRichText_Szoveg.Size = New System.Drawing.Size(1000, 186)
        Me.UsrRichText_Szoveg.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(24, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(576, 48)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'frm_X_EmailKuldese
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(1083, 619)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lbl_Info)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_X_EmailKuldese"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Email üzenet küldése egy vagy több címre"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tp_Utemezes.ResumeLayout(False)
        Me.tp_Utemezes.PerformLayout()
        CType(Me.nud_BlokkokEmailekSzama, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BlokkokkesleltetesMp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Targy As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lbl_Info As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lst_EmailCimlista As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lnk_Csatolas As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk_csatoltFilemellozese As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_CsatoltFilemerete As System.Windows.Forms.Label
    Friend WithEvents UsrRichText_Szoveg As most.usr_RichTextBox
    Friend WithEvents lnk_Uj As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk_SzovegMentese As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk_CsomagosszesitoSzovege As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk_Megtekint As System.Windows.Forms.LinkLabel
    Friend WithEvents lstbox_csatoltFileneve As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_EgyEmailTobbCimzettel As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_TobbEmeailEgyesevel As System.Windows.Forms.RadioButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tp_Utemezes As System.Windows.Forms.TabPage
    Friend WithEvents nud_BlokkokkesleltetesMp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nud_BlokkokEmailekSzama As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
