<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_futar_csomag_adatlap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_futar_csomag_adatlap))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tp_CsomagParameterek = New System.Windows.Forms.TabPage()
        Me.pct_Beallitas = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtp_CsomagFelvetelKertNapja = New System.Windows.Forms.DateTimePicker()
        Me.chk_AtvetelkorFizetendo = New System.Windows.Forms.CheckBox()
        Me.cmb_CsomagfelvételiPontRaktar = New System.Windows.Forms.ComboBox()
        Me.lbl_CsomagfelvételiPontRaktar = New System.Windows.Forms.Label()
        Me.pct_BizonylatMegtekintese = New System.Windows.Forms.PictureBox()
        Me.lbl_ErrolMárKeszultCsomagfeladas = New System.Windows.Forms.Label()
        Me.lnk_AlapertelmezettCimkeFormatum = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_CimkeFormatum = New System.Windows.Forms.ComboBox()
        Me.txt_Bizonylatok = New System.Windows.Forms.TextBox()
        Me.lbl_Bizonylatok = New System.Windows.Forms.Label()
        Me.lbl_CsomagSzolgaltato = New System.Windows.Forms.Label()
        Me.cmb_FutarSzolgaltato = New System.Windows.Forms.ComboBox()
        Me.lbl_CsomagokSzama = New System.Windows.Forms.Label()
        Me.cmd_CsomagTorles = New System.Windows.Forms.Button()
        Me.cmd_CsomagFelvitel = New System.Windows.Forms.Button()
        Me.lbl_Csomagok = New System.Windows.Forms.Label()
        Me.dgvCsomagok = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.tp_CsomagParameterek.SuspendLayout()
        CType(Me.pct_Beallitas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_BizonylatMegtekintese, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCsomagok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tp_CsomagParameterek)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(774, 561)
        Me.TabControl1.TabIndex = 0
        '
        'tp_CsomagParameterek
        '
        Me.tp_CsomagParameterek.Controls.Add(Me.pct_Beallitas)
        Me.tp_CsomagParameterek.Controls.Add(Me.Label2)
        Me.tp_CsomagParameterek.Controls.Add(Me.dtp_CsomagFelvetelKertNapja)
        Me.tp_CsomagParameterek.Controls.Add(Me.chk_AtvetelkorFizetendo)
        Me.tp_CsomagParameterek.Controls.Add(Me.cmb_CsomagfelvételiPontRaktar)
        Me.tp_CsomagParameterek.Controls.Add(Me.lbl_CsomagfelvételiPontRaktar)
        Me.tp_CsomagParameterek.Controls.Add(Me.pct_BizonylatMegtekintese)
        Me.tp_CsomagParameterek.Controls.Add(Me.lbl_ErrolMárKeszultCsomagfeladas)
        Me.tp_CsomagParameterek.Controls.Add(Me.lnk_AlapertelmezettCimkeFormatum)
        Me.tp_CsomagParameterek.Controls.Add(Me.Label1)
        Me.tp_CsomagParameterek.Controls.Add(Me.cmb_CimkeFormatum)
        Me.tp_CsomagParameterek.Controls.Add(Me.txt_Bizonylatok)
        Me.tp_CsomagParameterek.Controls.Add(Me.lbl_Bizonylatok)
        Me.tp_CsomagParameterek.Controls.Add(Me.lbl_CsomagSzolgaltato)
        Me.tp_CsomagParameterek.Controls.Add(Me.cmb_FutarSzolgaltato)
        Me.tp_CsomagParameterek.Controls.Add(Me.lbl_CsomagokSzama)
        Me.tp_CsomagParameterek.Controls.Add(Me.cmd_CsomagTorles)
        Me.tp_CsomagParameterek.Controls.Add(Me.cmd_CsomagFelvitel)
        Me.tp_CsomagParameterek.Controls.Add(Me.lbl_Csomagok)
        Me.tp_CsomagParameterek.Controls.Add(Me.dgvCsomagok)
        Me.tp_CsomagParameterek.Location = New System.Drawing.Point(4, 22)
        Me.tp_CsomagParameterek.Name = "tp_CsomagParameterek"
        Me.tp_CsomagParameterek.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_CsomagParameterek.Size = New System.Drawing.Size(766, 535)
        Me.tp_CsomagParameterek.TabIndex = 0
        Me.tp_CsomagParameterek.Text = "Csomag paraméterek"
        Me.tp_CsomagParameterek.UseVisualStyleBackColor = True
        '
        'pct_Beallitas
        '
        Me.pct_Beallitas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct_Beallitas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pct_Beallitas.Image = CType(resources.GetObject("pct_Beallitas.Image"), System.Drawing.Image)
        Me.pct_Beallitas.ImageLocation = ""
        Me.pct_Beallitas.Location = New System.Drawing.Point(344, 128)
        Me.pct_Beallitas.Name = "pct_Beallitas"
        Me.pct_Beallitas.Size = New System.Drawing.Size(20, 20)
        Me.pct_Beallitas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pct_Beallitas.TabIndex = 26
        Me.pct_Beallitas.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pct_Beallitas, "Kapcsolódás beállítása, felhasználónév és jelszó.")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 248)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(158, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Csomagfelvétel kért napja:"
        '
        'dtp_CsomagFelvetelKertNapja
        '
        Me.dtp_CsomagFelvetelKertNapja.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_CsomagFelvetelKertNapja.Location = New System.Drawing.Point(24, 264)
        Me.dtp_CsomagFelvetelKertNapja.Name = "dtp_CsomagFelvetelKertNapja"
        Me.dtp_CsomagFelvetelKertNapja.ShowCheckBox = True
        Me.dtp_CsomagFelvetelKertNapja.Size = New System.Drawing.Size(200, 20)
        Me.dtp_CsomagFelvetelKertNapja.TabIndex = 24
        '
        'chk_AtvetelkorFizetendo
        '
        Me.chk_AtvetelkorFizetendo.AutoSize = True
        Me.chk_AtvetelkorFizetendo.Checked = True
        Me.chk_AtvetelkorFizetendo.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chk_AtvetelkorFizetendo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk_AtvetelkorFizetendo.Location = New System.Drawing.Point(24, 216)
        Me.chk_AtvetelkorFizetendo.Name = "chk_AtvetelkorFizetendo"
        Me.chk_AtvetelkorFizetendo.Size = New System.Drawing.Size(140, 17)
        Me.chk_AtvetelkorFizetendo.TabIndex = 23
        Me.chk_AtvetelkorFizetendo.Text = "Átvételkor fizetendő"
        Me.chk_AtvetelkorFizetendo.ThreeState = True
        Me.chk_AtvetelkorFizetendo.UseVisualStyleBackColor = True
        '
        'cmb_CsomagfelvételiPontRaktar
        '
        Me.cmb_CsomagfelvételiPontRaktar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CsomagfelvételiPontRaktar.FormattingEnabled = True
        Me.cmb_CsomagfelvételiPontRaktar.Location = New System.Drawing.Point(24, 80)
        Me.cmb_CsomagfelvételiPontRaktar.Name = "cmb_CsomagfelvételiPontRaktar"
        Me.cmb_CsomagfelvételiPontRaktar.Size = New System.Drawing.Size(344, 21)
        Me.cmb_CsomagfelvételiPontRaktar.TabIndex = 20
        '
        'lbl_CsomagfelvételiPontRaktar
        '
        Me.lbl_CsomagfelvételiPontRaktar.AutoSize = True
        Me.lbl_CsomagfelvételiPontRaktar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_CsomagfelvételiPontRaktar.Location = New System.Drawing.Point(24, 64)
        Me.lbl_CsomagfelvételiPontRaktar.Name = "lbl_CsomagfelvételiPontRaktar"
        Me.lbl_CsomagfelvételiPontRaktar.Size = New System.Drawing.Size(162, 13)
        Me.lbl_CsomagfelvételiPontRaktar.TabIndex = 19
        Me.lbl_CsomagfelvételiPontRaktar.Text = "Csomagfelvételipont raktár:"
        '
        'pct_BizonylatMegtekintese
        '
        Me.pct_BizonylatMegtekintese.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct_BizonylatMegtekintese.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pct_BizonylatMegtekintese.Image = CType(resources.GetObject("pct_BizonylatMegtekintese.Image"), System.Drawing.Image)
        Me.pct_BizonylatMegtekintese.ImageLocation = ""
        Me.pct_BizonylatMegtekintese.Location = New System.Drawing.Point(344, 32)
        Me.pct_BizonylatMegtekintese.Name = "pct_BizonylatMegtekintese"
        Me.pct_BizonylatMegtekintese.Size = New System.Drawing.Size(20, 20)
        Me.pct_BizonylatMegtekintese.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pct_BizonylatMegtekintese.TabIndex = 18
        Me.pct_BizonylatMegtekintese.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pct_BizonylatMegtekintese, "Bizonylat megtekintése")
        '
        'lbl_ErrolMárKeszultCsomagfeladas
        '
        Me.lbl_ErrolMárKeszultCsomagfeladas.ForeColor = System.Drawing.Color.Red
        Me.lbl_ErrolMárKeszultCsomagfeladas.Location = New System.Drawing.Point(104, 16)
        Me.lbl_ErrolMárKeszultCsomagfeladas.Name = "lbl_ErrolMárKeszultCsomagfeladas"
        Me.lbl_ErrolMárKeszultCsomagfeladas.Size = New System.Drawing.Size(264, 16)
        Me.lbl_ErrolMárKeszultCsomagfeladas.TabIndex = 16
        Me.lbl_ErrolMárKeszultCsomagfeladas.Text = "Erről a bizonylatról már készült csomagfeladás!"
        Me.lbl_ErrolMárKeszultCsomagfeladas.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbl_ErrolMárKeszultCsomagfeladas.Visible = False
        '
        'lnk_AlapertelmezettCimkeFormatum
        '
        Me.lnk_AlapertelmezettCimkeFormatum.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnk_AlapertelmezettCimkeFormatum.Location = New System.Drawing.Point(256, 160)
        Me.lnk_AlapertelmezettCimkeFormatum.Name = "lnk_AlapertelmezettCimkeFormatum"
        Me.lnk_AlapertelmezettCimkeFormatum.Size = New System.Drawing.Size(112, 16)
        Me.lnk_AlapertelmezettCimkeFormatum.TabIndex = 15
        Me.lnk_AlapertelmezettCimkeFormatum.TabStop = True
        Me.lnk_AlapertelmezettCimkeFormatum.Text = "Alapértelmezett"
        Me.lnk_AlapertelmezettCimkeFormatum.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lnk_AlapertelmezettCimkeFormatum, "A kiválasztott formátum legyen az aléprtelmezett legközelebb.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Cimke formátum:"
        '
        'cmb_CimkeFormatum
        '
        Me.cmb_CimkeFormatum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CimkeFormatum.FormattingEnabled = True
        Me.cmb_CimkeFormatum.Location = New System.Drawing.Point(24, 176)
        Me.cmb_CimkeFormatum.Name = "cmb_CimkeFormatum"
        Me.cmb_CimkeFormatum.Size = New System.Drawing.Size(344, 21)
        Me.cmb_CimkeFormatum.TabIndex = 13
        '
        'txt_Bizonylatok
        '
        Me.txt_Bizonylatok.Location = New System.Drawing.Point(24, 32)
        Me.txt_Bizonylatok.Name = "txt_Bizonylatok"
        Me.txt_Bizonylatok.ReadOnly = True
        Me.txt_Bizonylatok.Size = New System.Drawing.Size(312, 20)
        Me.txt_Bizonylatok.TabIndex = 12
        '
        'lbl_Bizonylatok
        '
        Me.lbl_Bizonylatok.AutoSize = True
        Me.lbl_Bizonylatok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Bizonylatok.Location = New System.Drawing.Point(24, 16)
        Me.lbl_Bizonylatok.Name = "lbl_Bizonylatok"
        Me.lbl_Bizonylatok.Size = New System.Drawing.Size(62, 13)
        Me.lbl_Bizonylatok.TabIndex = 11
        Me.lbl_Bizonylatok.Text = "Bizonylat:"
        '
        'lbl_CsomagSzolgaltato
        '
        Me.lbl_CsomagSzolgaltato.AutoSize = True
        Me.lbl_CsomagSzolgaltato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_CsomagSzolgaltato.Location = New System.Drawing.Point(24, 112)
        Me.lbl_CsomagSzolgaltato.Name = "lbl_CsomagSzolgaltato"
        Me.lbl_CsomagSzolgaltato.Size = New System.Drawing.Size(151, 13)
        Me.lbl_CsomagSzolgaltato.TabIndex = 10
        Me.lbl_CsomagSzolgaltato.Text = "Csomagküldő szolgáltató:"
        '
        'cmb_FutarSzolgaltato
        '
        Me.cmb_FutarSzolgaltato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_FutarSzolgaltato.FormattingEnabled = True
        Me.cmb_FutarSzolgaltato.Location = New System.Drawing.Point(24, 128)
        Me.cmb_FutarSzolgaltato.Name = "cmb_FutarSzolgaltato"
        Me.cmb_FutarSzolgaltato.Size = New System.Drawing.Size(312, 21)
        Me.cmb_FutarSzolgaltato.TabIndex = 9
        '
        'lbl_CsomagokSzama
        '
        Me.lbl_CsomagokSzama.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_CsomagokSzama.Location = New System.Drawing.Point(571, 475)
        Me.lbl_CsomagokSzama.Name = "lbl_CsomagokSzama"
        Me.lbl_CsomagokSzama.Size = New System.Drawing.Size(176, 48)
        Me.lbl_CsomagokSzama.TabIndex = 8
        Me.lbl_CsomagokSzama.Text = "Csomagok száma: 0"
        Me.lbl_CsomagokSzama.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmd_CsomagTorles
        '
        Me.cmd_CsomagTorles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_CsomagTorles.Image = CType(resources.GetObject("cmd_CsomagTorles.Image"), System.Drawing.Image)
        Me.cmd_CsomagTorles.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_CsomagTorles.Location = New System.Drawing.Point(168, 475)
        Me.cmd_CsomagTorles.Name = "cmd_CsomagTorles"
        Me.cmd_CsomagTorles.Size = New System.Drawing.Size(136, 48)
        Me.cmd_CsomagTorles.TabIndex = 7
        Me.cmd_CsomagTorles.Text = "Csomag törlése"
        Me.cmd_CsomagTorles.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_CsomagTorles.UseVisualStyleBackColor = True
        '
        'cmd_CsomagFelvitel
        '
        Me.cmd_CsomagFelvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_CsomagFelvitel.Image = CType(resources.GetObject("cmd_CsomagFelvitel.Image"), System.Drawing.Image)
        Me.cmd_CsomagFelvitel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_CsomagFelvitel.Location = New System.Drawing.Point(24, 475)
        Me.cmd_CsomagFelvitel.Name = "cmd_CsomagFelvitel"
        Me.cmd_CsomagFelvitel.Size = New System.Drawing.Size(136, 48)
        Me.cmd_CsomagFelvitel.TabIndex = 6
        Me.cmd_CsomagFelvitel.Text = "Új csomag"
        Me.cmd_CsomagFelvitel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_CsomagFelvitel.UseVisualStyleBackColor = True
        '
        'lbl_Csomagok
        '
        Me.lbl_Csomagok.AutoSize = True
        Me.lbl_Csomagok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Csomagok.Location = New System.Drawing.Point(24, 304)
        Me.lbl_Csomagok.Name = "lbl_Csomagok"
        Me.lbl_Csomagok.Size = New System.Drawing.Size(69, 13)
        Me.lbl_Csomagok.TabIndex = 5
        Me.lbl_Csomagok.Text = "Csomagok:"
        '
        'dgvCsomagok
        '
        Me.dgvCsomagok.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCsomagok.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCsomagok.Location = New System.Drawing.Point(24, 328)
        Me.dgvCsomagok.Name = "dgvCsomagok"
        Me.dgvCsomagok.Size = New System.Drawing.Size(723, 139)
        Me.dgvCsomagok.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(514, 631)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(650, 631)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "ENTER"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(514, 583)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 46
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(650, 583)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 47
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "Címke kérése"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Adatok beküldése futárszolgálatnak és címke kérése.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_futar_csomag_adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(790, 659)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frm_futar_csomag_adatlap"
        Me.Text = "frm_futar_csomag_adatlap"
        Me.TabControl1.ResumeLayout(False)
        Me.tp_CsomagParameterek.ResumeLayout(False)
        Me.tp_CsomagParameterek.PerformLayout()
        CType(Me.pct_Beallitas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_BizonylatMegtekintese, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCsomagok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tp_CsomagParameterek As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents dgvCsomagok As System.Windows.Forms.DataGridView
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lbl_Csomagok As System.Windows.Forms.Label
    Friend WithEvents cmd_CsomagTorles As System.Windows.Forms.Button
    Friend WithEvents cmd_CsomagFelvitel As System.Windows.Forms.Button
    Friend WithEvents lbl_CsomagokSzama As System.Windows.Forms.Label
    Friend WithEvents lbl_CsomagSzolgaltato As System.Windows.Forms.Label
    Friend WithEvents cmb_FutarSzolgaltato As System.Windows.Forms.ComboBox
    Friend WithEvents txt_Bizonylatok As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Bizonylatok As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_CimkeFormatum As System.Windows.Forms.ComboBox
    Friend WithEvents lnk_AlapertelmezettCimkeFormatum As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pct_BizonylatMegtekintese As PictureBox
    Friend WithEvents lbl_ErrolMárKeszultCsomagfeladas As Label
    Friend WithEvents cmb_CsomagfelvételiPontRaktar As ComboBox
    Friend WithEvents lbl_CsomagfelvételiPontRaktar As Label
    Friend WithEvents chk_AtvetelkorFizetendo As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents dtp_CsomagFelvetelKertNapja As DateTimePicker
    Friend WithEvents pct_Beallitas As PictureBox
End Class
