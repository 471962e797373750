<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_D_Iktatas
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
        Me.grp_Iktatas = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_Iktatokonyv = New System.Windows.Forms.ComboBox()
        Me.lbl_Sorszam = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_Irany = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtp_ErkezesKuldesDatuma = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtp_Kelt = New System.Windows.Forms.DateTimePicker()
        Me.usrcmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_EgyediKulsoSorszam = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmb_Targy = New System.Windows.Forms.ComboBox()
        Me.chk_Hataridos = New System.Windows.Forms.CheckBox()
        Me.dtp_ElintezesHatarideje = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmb_Kulcsszo1 = New System.Windows.Forms.ComboBox()
        Me.cmb_Kulcsszo2 = New System.Windows.Forms.ComboBox()
        Me.cmb_Kulcsszo3 = New System.Windows.Forms.ComboBox()
        Me.lbl_Formatum = New System.Windows.Forms.Label()
        Me.cmb_Formatum = New System.Windows.Forms.ComboBox()
        Me.lbl_Elhelyezes = New System.Windows.Forms.Label()
        Me.cmb_Elhelyezes = New System.Windows.Forms.ComboBox()
        Me.grp_Cimzett = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmb_Cimzett = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chklst_MasolatotKapnak = New System.Windows.Forms.CheckedListBox()
        Me.chk_EmailKuldese = New System.Windows.Forms.CheckBox()
        Me.grp_Feljegyzes = New System.Windows.Forms.GroupBox()
        Me.txt_SzovegesFeljegyzes = New System.Windows.Forms.TextBox()
        Me.grp_Fajlok = New System.Windows.Forms.GroupBox()
        Me.Usr_FileSzkennelVagyCsatol1 = New most.usr_FileSzkennelVagyCsatol()
        Me.lbl_EddigCsatolt = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grp_Iktatas.SuspendLayout()
        Me.grp_Cimzett.SuspendLayout()
        Me.grp_Feljegyzes.SuspendLayout()
        Me.grp_Fajlok.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grp_Iktatas
        '
        Me.grp_Iktatas.Controls.Add(Me.Label1)
        Me.grp_Iktatas.Controls.Add(Me.cmb_Iktatokonyv)
        Me.grp_Iktatas.Controls.Add(Me.lbl_Sorszam)
        Me.grp_Iktatas.Controls.Add(Me.Label2)
        Me.grp_Iktatas.Controls.Add(Me.cmb_Irany)
        Me.grp_Iktatas.Controls.Add(Me.Label3)
        Me.grp_Iktatas.Controls.Add(Me.dtp_ErkezesKuldesDatuma)
        Me.grp_Iktatas.Controls.Add(Me.Label4)
        Me.grp_Iktatas.Controls.Add(Me.dtp_Kelt)
        Me.grp_Iktatas.Controls.Add(Me.usrcmb_Ugyfel)
        Me.grp_Iktatas.Controls.Add(Me.Label5)
        Me.grp_Iktatas.Controls.Add(Me.txt_EgyediKulsoSorszam)
        Me.grp_Iktatas.Controls.Add(Me.Label6)
        Me.grp_Iktatas.Controls.Add(Me.cmb_Targy)
        Me.grp_Iktatas.Controls.Add(Me.chk_Hataridos)
        Me.grp_Iktatas.Controls.Add(Me.dtp_ElintezesHatarideje)
        Me.grp_Iktatas.Controls.Add(Me.Label7)
        Me.grp_Iktatas.Controls.Add(Me.cmb_Kulcsszo1)
        Me.grp_Iktatas.Controls.Add(Me.cmb_Kulcsszo2)
        Me.grp_Iktatas.Controls.Add(Me.cmb_Kulcsszo3)
        Me.grp_Iktatas.Controls.Add(Me.lbl_Formatum)
        Me.grp_Iktatas.Controls.Add(Me.cmb_Formatum)
        Me.grp_Iktatas.Controls.Add(Me.lbl_Elhelyezes)
        Me.grp_Iktatas.Controls.Add(Me.cmb_Elhelyezes)
        Me.grp_Iktatas.Location = New System.Drawing.Point(12, 8)
        Me.grp_Iktatas.Name = "grp_Iktatas"
        Me.grp_Iktatas.Size = New System.Drawing.Size(816, 236)
        Me.grp_Iktatas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Iktatas.Text = "Iktatás adatai"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 13)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Text = "Iktatókönyv:"
        '
        'cmb_Iktatokonyv
        '
        Me.cmb_Iktatokonyv.Location = New System.Drawing.Point(16, 36)
        Me.cmb_Iktatokonyv.Name = "cmb_Iktatokonyv"
        Me.cmb_Iktatokonyv.Size = New System.Drawing.Size(240, 21)
        Me.cmb_Iktatokonyv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Iktatokonyv.FormattingEnabled = True
        Me.cmb_Iktatokonyv.TabIndex = 0
        '
        'lbl_Sorszam
        '
        Me.lbl_Sorszam.Location = New System.Drawing.Point(272, 36)
        Me.lbl_Sorszam.Name = "lbl_Sorszam"
        Me.lbl_Sorszam.Size = New System.Drawing.Size(140, 21)
        Me.lbl_Sorszam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Sorszam.Text = ""
        Me.lbl_Sorszam.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(424, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Irány:"
        '
        'cmb_Irany
        '
        Me.cmb_Irany.Location = New System.Drawing.Point(424, 36)
        Me.cmb_Irany.Name = "cmb_Irany"
        Me.cmb_Irany.Size = New System.Drawing.Size(120, 21)
        Me.cmb_Irany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Irany.FormattingEnabled = True
        Me.cmb_Irany.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(560, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 13)
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Érkezés-küldés dátuma:"
        '
        'dtp_ErkezesKuldesDatuma
        '
        Me.dtp_ErkezesKuldesDatuma.Location = New System.Drawing.Point(560, 36)
        Me.dtp_ErkezesKuldesDatuma.Name = "dtp_ErkezesKuldesDatuma"
        Me.dtp_ErkezesKuldesDatuma.Size = New System.Drawing.Size(116, 20)
        Me.dtp_ErkezesKuldesDatuma.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp_ErkezesKuldesDatuma.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(688, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Kelt:"
        '
        'dtp_Kelt
        '
        Me.dtp_Kelt.Location = New System.Drawing.Point(688, 36)
        Me.dtp_Kelt.Name = "dtp_Kelt"
        Me.dtp_Kelt.Size = New System.Drawing.Size(112, 20)
        Me.dtp_Kelt.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp_Kelt.TabIndex = 3
        '
        'usrcmb_Ugyfel
        '
        Me.usrcmb_Ugyfel.Location = New System.Drawing.Point(16, 64)
        Me.usrcmb_Ugyfel.Name = "usrcmb_Ugyfel"
        Me.usrcmb_Ugyfel.Size = New System.Drawing.Size(528, 44)
        Me.usrcmb_Ugyfel.Caption = "Ügyfél:"
        Me.usrcmb_Ugyfel.FelvitelMegengedett = False
        Me.usrcmb_Ugyfel.Kotelezo = False
        Me.usrcmb_Ugyfel.ModositasMegengedett = False
        Me.usrcmb_Ugyfel.SelectedValue = 0
        Me.usrcmb_Ugyfel.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(560, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 13)
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Egyedi külső sorszám:"
        '
        'txt_EgyediKulsoSorszam
        '
        Me.txt_EgyediKulsoSorszam.Location = New System.Drawing.Point(560, 84)
        Me.txt_EgyediKulsoSorszam.Name = "txt_EgyediKulsoSorszam"
        Me.txt_EgyediKulsoSorszam.Size = New System.Drawing.Size(240, 20)
        Me.txt_EgyediKulsoSorszam.MaxLength = 30
        Me.txt_EgyediKulsoSorszam.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 116)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Text = "Tárgy:"
        '
        'cmb_Targy
        '
        Me.cmb_Targy.Location = New System.Drawing.Point(16, 132)
        Me.cmb_Targy.Name = "cmb_Targy"
        Me.cmb_Targy.Size = New System.Drawing.Size(528, 21)
        Me.cmb_Targy.FormattingEnabled = True
        Me.cmb_Targy.MaxLength = 255
        Me.cmb_Targy.TabIndex = 6
        '
        'chk_Hataridos
        '
        Me.chk_Hataridos.Location = New System.Drawing.Point(560, 116)
        Me.chk_Hataridos.Name = "chk_Hataridos"
        Me.chk_Hataridos.Size = New System.Drawing.Size(200, 17)
        Me.chk_Hataridos.AutoSize = True
        Me.chk_Hataridos.TabIndex = 7
        Me.chk_Hataridos.Text = "Határidős, elintézés határideje:"
        Me.chk_Hataridos.UseVisualStyleBackColor = True
        '
        'dtp_ElintezesHatarideje
        '
        Me.dtp_ElintezesHatarideje.Location = New System.Drawing.Point(560, 132)
        Me.dtp_ElintezesHatarideje.Name = "dtp_ElintezesHatarideje"
        Me.dtp_ElintezesHatarideje.Size = New System.Drawing.Size(116, 20)
        Me.dtp_ElintezesHatarideje.Enabled = False
        Me.dtp_ElintezesHatarideje.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp_ElintezesHatarideje.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 164)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.AutoSize = True
        Me.Label7.Text = "Kulcsszavak:"
        '
        'cmb_Kulcsszo1
        '
        Me.cmb_Kulcsszo1.Location = New System.Drawing.Point(16, 180)
        Me.cmb_Kulcsszo1.Name = "cmb_Kulcsszo1"
        Me.cmb_Kulcsszo1.Size = New System.Drawing.Size(168, 21)
        Me.cmb_Kulcsszo1.FormattingEnabled = True
        Me.cmb_Kulcsszo1.MaxLength = 50
        Me.cmb_Kulcsszo1.TabIndex = 9
        '
        'cmb_Kulcsszo2
        '
        Me.cmb_Kulcsszo2.Location = New System.Drawing.Point(196, 180)
        Me.cmb_Kulcsszo2.Name = "cmb_Kulcsszo2"
        Me.cmb_Kulcsszo2.Size = New System.Drawing.Size(168, 21)
        Me.cmb_Kulcsszo2.FormattingEnabled = True
        Me.cmb_Kulcsszo2.MaxLength = 50
        Me.cmb_Kulcsszo2.TabIndex = 10
        '
        'cmb_Kulcsszo3
        '
        Me.cmb_Kulcsszo3.Location = New System.Drawing.Point(376, 180)
        Me.cmb_Kulcsszo3.Name = "cmb_Kulcsszo3"
        Me.cmb_Kulcsszo3.Size = New System.Drawing.Size(168, 21)
        Me.cmb_Kulcsszo3.FormattingEnabled = True
        Me.cmb_Kulcsszo3.MaxLength = 50
        Me.cmb_Kulcsszo3.TabIndex = 11
        '
        'lbl_Formatum
        '
        Me.lbl_Formatum.Location = New System.Drawing.Point(560, 164)
        Me.lbl_Formatum.Name = "lbl_Formatum"
        Me.lbl_Formatum.Size = New System.Drawing.Size(100, 13)
        Me.lbl_Formatum.AutoSize = True
        Me.lbl_Formatum.Text = "Formátum:"
        '
        'cmb_Formatum
        '
        Me.cmb_Formatum.Location = New System.Drawing.Point(560, 180)
        Me.cmb_Formatum.Name = "cmb_Formatum"
        Me.cmb_Formatum.Size = New System.Drawing.Size(116, 21)
        Me.cmb_Formatum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Formatum.FormattingEnabled = True
        Me.cmb_Formatum.TabIndex = 12
        '
        'lbl_Elhelyezes
        '
        Me.lbl_Elhelyezes.Location = New System.Drawing.Point(688, 164)
        Me.lbl_Elhelyezes.Name = "lbl_Elhelyezes"
        Me.lbl_Elhelyezes.Size = New System.Drawing.Size(100, 13)
        Me.lbl_Elhelyezes.AutoSize = True
        Me.lbl_Elhelyezes.Text = "Elhelyezés:"
        '
        'cmb_Elhelyezes
        '
        Me.cmb_Elhelyezes.Location = New System.Drawing.Point(688, 180)
        Me.cmb_Elhelyezes.Name = "cmb_Elhelyezes"
        Me.cmb_Elhelyezes.Size = New System.Drawing.Size(112, 21)
        Me.cmb_Elhelyezes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Elhelyezes.FormattingEnabled = True
        Me.cmb_Elhelyezes.TabIndex = 13
        '
        'grp_Cimzett
        '
        Me.grp_Cimzett.Controls.Add(Me.Label8)
        Me.grp_Cimzett.Controls.Add(Me.cmb_Cimzett)
        Me.grp_Cimzett.Controls.Add(Me.Label9)
        Me.grp_Cimzett.Controls.Add(Me.chklst_MasolatotKapnak)
        Me.grp_Cimzett.Controls.Add(Me.chk_EmailKuldese)
        Me.grp_Cimzett.Location = New System.Drawing.Point(12, 248)
        Me.grp_Cimzett.Name = "grp_Cimzett"
        Me.grp_Cimzett.Size = New System.Drawing.Size(400, 200)
        Me.grp_Cimzett.Text = "Címzett és másolatot kapók"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 13)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Text = "Címzett (ügyintéző):"
        '
        'cmb_Cimzett
        '
        Me.cmb_Cimzett.Location = New System.Drawing.Point(16, 36)
        Me.cmb_Cimzett.Name = "cmb_Cimzett"
        Me.cmb_Cimzett.Size = New System.Drawing.Size(368, 21)
        Me.cmb_Cimzett.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Cimzett.FormattingEnabled = True
        Me.cmb_Cimzett.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 13)
        Me.Label9.AutoSize = True
        Me.Label9.Text = "Másolatot kapnak:"
        '
        'chklst_MasolatotKapnak
        '
        Me.chklst_MasolatotKapnak.Location = New System.Drawing.Point(16, 80)
        Me.chklst_MasolatotKapnak.Name = "chklst_MasolatotKapnak"
        Me.chklst_MasolatotKapnak.Size = New System.Drawing.Size(368, 94)
        Me.chklst_MasolatotKapnak.CheckOnClick = True
        Me.chklst_MasolatotKapnak.FormattingEnabled = True
        Me.chklst_MasolatotKapnak.TabIndex = 1
        '
        'chk_EmailKuldese
        '
        Me.chk_EmailKuldese.Location = New System.Drawing.Point(16, 178)
        Me.chk_EmailKuldese.Name = "chk_EmailKuldese"
        Me.chk_EmailKuldese.Size = New System.Drawing.Size(368, 17)
        Me.chk_EmailKuldese.AutoSize = True
        Me.chk_EmailKuldese.TabIndex = 2
        Me.chk_EmailKuldese.Text = "Email küldése a címzettnek"
        Me.chk_EmailKuldese.UseVisualStyleBackColor = True
        '
        'grp_Feljegyzes
        '
        Me.grp_Feljegyzes.Controls.Add(Me.txt_SzovegesFeljegyzes)
        Me.grp_Feljegyzes.Location = New System.Drawing.Point(420, 248)
        Me.grp_Feljegyzes.Name = "grp_Feljegyzes"
        Me.grp_Feljegyzes.Size = New System.Drawing.Size(408, 200)
        Me.grp_Feljegyzes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Feljegyzes.Text = "Szöveges feljegyzés"
        '
        'txt_SzovegesFeljegyzes
        '
        Me.txt_SzovegesFeljegyzes.Location = New System.Drawing.Point(12, 20)
        Me.txt_SzovegesFeljegyzes.Name = "txt_SzovegesFeljegyzes"
        Me.txt_SzovegesFeljegyzes.Size = New System.Drawing.Size(384, 168)
        Me.txt_SzovegesFeljegyzes.Multiline = True
        Me.txt_SzovegesFeljegyzes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_SzovegesFeljegyzes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_SzovegesFeljegyzes.TabIndex = 0
        '
        'grp_Fajlok
        '
        Me.grp_Fajlok.Controls.Add(Me.Usr_FileSzkennelVagyCsatol1)
        Me.grp_Fajlok.Controls.Add(Me.lbl_EddigCsatolt)
        Me.grp_Fajlok.Location = New System.Drawing.Point(12, 452)
        Me.grp_Fajlok.Name = "grp_Fajlok"
        Me.grp_Fajlok.Size = New System.Drawing.Size(816, 132)
        Me.grp_Fajlok.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Fajlok.Text = "Csatolt dokumentumok"
        '
        'Usr_FileSzkennelVagyCsatol1
        '
        Me.Usr_FileSzkennelVagyCsatol1.Location = New System.Drawing.Point(8, 16)
        Me.Usr_FileSzkennelVagyCsatol1.Name = "Usr_FileSzkennelVagyCsatol1"
        Me.Usr_FileSzkennelVagyCsatol1.Size = New System.Drawing.Size(576, 112)
        Me.Usr_FileSzkennelVagyCsatol1.TabIndex = 0
        '
        'lbl_EddigCsatolt
        '
        Me.lbl_EddigCsatolt.Location = New System.Drawing.Point(596, 20)
        Me.lbl_EddigCsatolt.Name = "lbl_EddigCsatolt"
        Me.lbl_EddigCsatolt.Size = New System.Drawing.Size(212, 100)
        Me.lbl_EddigCsatolt.ForeColor = System.Drawing.Color.DimGray
        Me.lbl_EddigCsatolt.Text = ""
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Location = New System.Drawing.Point(560, 590)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 44)
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.TabIndex = 21
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Location = New System.Drawing.Point(696, 590)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 44)
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.TabIndex = 20
        Me.cmd_Rendben.Text = "Iktatás"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_D_Iktatas
        '
        Me.CancelButton = Me.cmd_Megsem
        Me.MinimizeBox = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(840, 640)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.grp_Fajlok)
        Me.Controls.Add(Me.grp_Feljegyzes)
        Me.Controls.Add(Me.grp_Cimzett)
        Me.Controls.Add(Me.grp_Iktatas)
        Me.Name = "frm_D_Iktatas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Iktatás"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Iktatas.ResumeLayout(False)
        Me.grp_Iktatas.PerformLayout()
        Me.grp_Cimzett.ResumeLayout(False)
        Me.grp_Cimzett.PerformLayout()
        Me.grp_Feljegyzes.ResumeLayout(False)
        Me.grp_Feljegyzes.PerformLayout()
        Me.grp_Fajlok.ResumeLayout(False)
        Me.grp_Fajlok.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grp_Iktatas As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmb_Iktatokonyv As ComboBox
    Friend WithEvents lbl_Sorszam As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmb_Irany As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents dtp_ErkezesKuldesDatuma As DateTimePicker
    Friend WithEvents Label4 As Label
    Friend WithEvents dtp_Kelt As DateTimePicker
    Friend WithEvents usrcmb_Ugyfel As usr_ComboKeresovel
    Friend WithEvents Label5 As Label
    Friend WithEvents txt_EgyediKulsoSorszam As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents cmb_Targy As ComboBox
    Friend WithEvents chk_Hataridos As CheckBox
    Friend WithEvents dtp_ElintezesHatarideje As DateTimePicker
    Friend WithEvents Label7 As Label
    Friend WithEvents cmb_Kulcsszo1 As ComboBox
    Friend WithEvents cmb_Kulcsszo2 As ComboBox
    Friend WithEvents cmb_Kulcsszo3 As ComboBox
    Friend WithEvents lbl_Formatum As Label
    Friend WithEvents cmb_Formatum As ComboBox
    Friend WithEvents lbl_Elhelyezes As Label
    Friend WithEvents cmb_Elhelyezes As ComboBox
    Friend WithEvents grp_Cimzett As GroupBox
    Friend WithEvents Label8 As Label
    Friend WithEvents cmb_Cimzett As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents chklst_MasolatotKapnak As CheckedListBox
    Friend WithEvents chk_EmailKuldese As CheckBox
    Friend WithEvents grp_Feljegyzes As GroupBox
    Friend WithEvents txt_SzovegesFeljegyzes As TextBox
    Friend WithEvents grp_Fajlok As GroupBox
    Friend WithEvents Usr_FileSzkennelVagyCsatol1 As usr_FileSzkennelVagyCsatol
    Friend WithEvents lbl_EddigCsatolt As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents ToolTip1 As ToolTip
End Class
