Partial Class frm_F_Beallitasok
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_F_Beallitasok))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel4.Controls.Add(Me.lnk_Editel_BeerkezoRendelesekMappa_Kivalaszt)
        Me.Panel4.Controls.Add(Me.set_sql_txt_EditelEditel_BeerkezoRendelesekMappa)
        Me.Panel4.Controls.Add(Me.set_sql_rdo_Edi_EdiTel_valasztasa)
        Me.Panel4.Controls.Add(Me.PictureBox2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1013, 523)
        Me.Panel4.TabIndex = 0
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(16, 136)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(136, 13)
        Me.Label55.TabIndex = 19
        Me.Label55.Text = "Kimenő számlák könyvtára:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(13, 65)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(160, 13)
        Me.Label24.TabIndex = 16
        Me.Label24.Text = "Beérkező rendelések könyvtára:"
        '
        'set_sql_rdo_Edi_EdiTel_valasztasa
        '
        Me.set_sql_rdo_Edi_EdiTel_valasztasa.AutoSize = True
        Me.set_sql_rdo_Edi_EdiTel_valasztasa.Location = New System.Drawing.Point(12, 16)
        Me.set_sql_rdo_Edi_EdiTel_valasztasa.Name = "set_sql_rdo_Edi_EdiTel_valasztasa"
        Me.set_sql_rdo_Edi_EdiTel_valasztasa.Size = New System.Drawing.Size(116, 17)
        Me.set_sql_rdo_Edi_EdiTel_valasztasa.TabIndex = 13
        Me.set_sql_rdo_Edi_EdiTel_valasztasa.TabStop = True
        Me.set_sql_rdo_Edi_EdiTel_valasztasa.Text = "EdiTel kiválasztása"
        Me.set_sql_rdo_Edi_EdiTel_valasztasa.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(793, 16)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(210, 41)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'tp_EdiFact
        '
        Me.tp_EdiFact.Controls.Add(Me.set_sql_chk_Edifact_TesztUzemmod)
        Me.tp_EdiFact.Controls.Add(Me.pct_Gs1)
        Me.tp_EdiFact.Controls.Add(Me.set_sql_rdo_Edi_FACT_valasztasa)
        Me.tp_EdiFact.Location = New System.Drawing.Point(4, 22)
        Me.tp_EdiFact.Name = "tp_EdiFact"
        Me.tp_EdiFact.Size = New System.Drawing.Size(1019, 529)
        Me.tp_EdiFact.TabIndex = 2
        Me.tp_EdiFact.Text = "EDI fact"
        Me.tp_EdiFact.UseVisualStyleBackColor = True
        '
        'set_sql_rdo_Edi_FACT_valasztasa
        '
        Me.set_sql_rdo_Edi_FACT_valasztasa.AutoSize = True
        Me.set_sql_rdo_Edi_FACT_valasztasa.Checked = True
        Me.set_sql_rdo_Edi_FACT_valasztasa.Location = New System.Drawing.Point(15, 20)
        Me.set_sql_rdo_Edi_FACT_valasztasa.Name = "set_sql_rdo_Edi_FACT_valasztasa"
        Me.set_sql_rdo_Edi_FACT_valasztasa.Size = New System.Drawing.Size(125, 17)
        Me.set_sql_rdo_Edi_FACT_valasztasa.TabIndex = 13
        Me.set_sql_rdo_Edi_FACT_valasztasa.TabStop = True
        Me.set_sql_rdo_Edi_FACT_valasztasa.Text = "EDI fact kiválasztása"
        Me.set_sql_rdo_Edi_FACT_valasztasa.UseVisualStyleBackColor = True
        '
        'lnk_EdiWeben
        '
        Me.lnk_EdiWeben.AutoSize = True
        Me.lnk_EdiWeben.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnk_EdiWeben.Location = New System.Drawing.Point(24, 64)
        Me.lnk_EdiWeben.Name = "lnk_EdiWeben"
        Me.lnk_EdiWeben.Size = New System.Drawing.Size(141, 13)
        Me.lnk_EdiWeben.TabIndex = 1
        Me.lnk_EdiWeben.TabStop = True
        Me.lnk_EdiWeben.Text = "További információ a weben"
        '
        'Label49
        '
        Me.Label49.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label49.Location = New System.Drawing.Point(24, 32)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(1045, 32)
        Me.Label49.TabIndex = 0
        Me.Label49.Text = "Az EDI elektronikus adatcserét tesz lehetővé. Segítségével megrendelések fogadhat" & _
    "óak és számlák üldhetőek a megrendelő felé."
        '
        'grp_XmlExportBizonylatonkent
        '
        Me.grp_XmlExportBizonylatonkent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_XmlExportBizonylatonkent.Controls.Add(Me.set_sql_chk_BizonylatKiallitasUtanXmlExportIde_Cegenkent)
        Me.grp_XmlExportBizonylatonkent.Controls.Add(Me.lbl_DolgozomExportXml)
        Me.grp_XmlExportBizonylatonkent.Controls.Add(Me.lnk_OsszesBizonylatExportalasaXmlbe)
        Me.grp_XmlExportBizonylatonkent.Controls.Add(Me.Label60)
        Me.grp_XmlExportBizonylatonkent.Controls.Add(Me.LinkLabel6)
        Me.grp_XmlExportBizonylatonkent.Controls.Add(Me.set_reg_txt_BizonylatKiallitasUtanXmlExportIde)
        Me.grp_XmlExportBizonylatonkent.Controls.Add(Me.Label59)
        Me.grp_XmlExportBizonylatonkent.Location = New System.Drawing.Point(24, 729)
        Me.grp_XmlExportBizonylatonkent.Name = "grp_XmlExportBizonylatonkent"
        Me.grp_XmlExportBizonylatonkent.Size = New System.Drawing.Size(1090, 176)
        Me.grp_XmlExportBizonylatonkent.TabIndex = 13
        Me.grp_XmlExportBizonylatonkent.TabStop = False
        Me.grp_XmlExportBizonylatonkent.Text = "XML export"
        '
        'lbl_DolgozomExportXml
        '
        Me.lbl_DolgozomExportXml.Location = New System.Drawing.Point(312, 64)
        Me.lbl_DolgozomExportXml.Name = "lbl_DolgozomExportXml"
        Me.lbl_DolgozomExportXml.Size = New System.Drawing.Size(112, 16)
        Me.lbl_DolgozomExportXml.TabIndex = 9
        Me.lbl_DolgozomExportXml.Text = "0%"
        Me.lbl_DolgozomExportXml.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbl_DolgozomExportXml.Visible = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(24, 24)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(88, 13)
        Me.Label60.TabIndex = 7
        Me.Label60.Text = "XML fájlok helye:"
        '
        'set_reg_txt_BizonylatKiallitasUtanXmlExportIde
        '
        Me.set_reg_txt_BizonylatKiallitasUtanXmlExportIde.Location = New System.Drawing.Point(24, 40)
        Me.set_reg_txt_BizonylatKiallitasUtanXmlExportIde.Name = "set_reg_txt_BizonylatKiallitasUtanXmlExportIde"
        Me.set_reg_txt_BizonylatKiallitasUtanXmlExportIde.Size = New System.Drawing.Size(400, 20)
        Me.set_reg_txt_BizonylatKiallitasUtanXmlExportIde.TabIndex = 1
        '
        'Label59
        '
        Me.Label59.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label59.Location = New System.Drawing.Point(24, 128)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(1050, 32)
        Me.Label59.TabIndex = 0
        Me.Label59.Text = "A kiállított bizonylatról a kiállítás után azonnal XML készítése egy mapába. Ez ne" & _
    "m kapcsolódik közvetlenül a fenti EDI-hez, de használható szoftverek illesztésé" & _
    "hez."
        '
        'TabPage11
        '
        Me.TabPage11.AutoScroll = True
        Me.TabPage11.Controls.Add(Me.GroupBox21)
        Me.TabPage11.Controls.Add(Me.grp_Virprint)
        Me.TabPage11.Controls.Add(Me.grp_ZaltaVan)
        Me.TabPage11.Controls.Add(Me.lnk_ElektronikusSzamlaInfokWeben)
        Me.TabPage11.Controls.Add(Me.Label33)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(1151, 905)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "Elektronikus számla"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox21.Controls.Add(Me.lnk_EszamlaWebesJelszoBeallitasa)
        Me.GroupBox21.Controls.Add(Me.lnk_EszamlaEgyenleg)
        Me.GroupBox21.Controls.Add(Me.lnk_LegyenMindenkiEszamlas)
        Me.GroupBox21.Controls.Add(Me.Panel2)
        Me.GroupBox21.Controls.Add(Me.set_sql_chk_EszamlaLegyenAlapertelmezes)
        Me.GroupBox21.Controls.Add(Me.Label37)
        Me.GroupBox21.Controls.Add(Me.set_sql_cmb_Eszamla_HitelesitoSzolgaltato)
        Me.GroupBox21.Controls.Add(Me.Label34)
        Me.GroupBox21.Controls.Add(Me.txt_EszamlaMasolatUtvonal)
        Me.GroupBox21.Controls.Add(Me.lnk_EszamlaMasolatokHelye)
        Me.GroupBox21.Controls.Add(Me.lnk_EszamlaMasolatokHelye_Megtekintes)
        Me.GroupBox21.Controls.Add(Me.Label35)
        Me.GroupBox21.Location = New System.Drawing.Point(24, 27)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(884, 365)
        Me.GroupBox21.TabIndex = 17
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "E-Számla alap beállítások"
        '
        'lnk_EszamlaWebesJelszoBeallitasa
        '
        Me.lnk_EszamlaWebesJelszoBeallitasa.AutoSize = True
        Me.lnk_EszamlaWebesJelszoBeallitasa.Location = New System.Drawing.Point(16, 336)
        Me.lnk_EszamlaWebesJelszoBeallitasa.Name = "lnk_EszamlaWebesJelszoBeallitasa"
        Me.lnk_EszamlaWebesJelszoBeallitasa.Size = New System.Drawing.Size(150, 13)
        Me.lnk_EszamlaWebesJelszoBeallitasa.TabIndex = 29
        Me.lnk_EszamlaWebesJelszoBeallitasa.TabStop = True
        Me.lnk_EszamlaWebesJelszoBeallitasa.Text = "Webes felület jelszó beállítása"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.set_sql_chk_EszamlaOsszesSzamlaLetoltesiLinkjenekMegosztasa)
        Me.Panel2.Controls.Add(Me.set_sql_rdo_Eszamla_NeKuldjeEmailbenAzUgyfelnek)
        Me.Panel2.Controls.Add(Me.set_sql_rdo_EszamlaLetoltesiLink)
        Me.Panel2.Controls.Add(Me.set_sql_rdo_EszamlaCsatolva)
        Me.Panel2.Controls.Add(Me.Label71)
        Me.Panel2.Location = New System.Drawing.Point(16, 184)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(408, 144)
        Me.Panel2.TabIndex = 18
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label71.Location = New System.Drawing.Point(0, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(153, 13)
        Me.Label71.TabIndex = 0
        Me.Label71.Text = "Számla továbbítás módja:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(16, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(108, 13)
        Me.Label37.TabIndex = 15
        Me.Label37.Text = "Hitelesítő szolgáltató:"
        '
        'set_sql_cmb_Eszamla_HitelesitoSzolgaltato
        '
        Me.set_sql_cmb_Eszamla_HitelesitoSzolgaltato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_sql_cmb_Eszamla_HitelesitoSzolgaltato.FormattingEnabled = True
        Me.set_sql_cmb_Eszamla_HitelesitoSzolgaltato.Items.AddRange(New Object() {"Nincs szükség e-számlára", "ZaltaVan Kft.", "szamlakozpont.hu", "Egyéb virtuális printer", "ZaldaVik e-számla szerver"})
        Me.set_sql_cmb_Eszamla_HitelesitoSzolgaltato.Location = New System.Drawing.Point(16, 40)
        Me.set_sql_cmb_Eszamla_HitelesitoSzolgaltato.Name = "set_sql_cmb_Eszamla_HitelesitoSzolgaltato"
        Me.set_sql_cmb_Eszamla_HitelesitoSzolgaltato.Size = New System.Drawing.Size(408, 21)
        Me.set_sql_cmb_Eszamla_HitelesitoSzolgaltato.TabIndex = 16
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label34.Location = New System.Drawing.Point(16, 104)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(278, 13)
        Me.Label34.TabIndex = 9
        Me.Label34.Text = "Elektronikus számlák másolatának könyvtára (opcionális):"
        '
        'txt_EszamlaMasolatUtvonal
        '
        Me.txt_EszamlaMasolatUtvonal.Location = New System.Drawing.Point(16, 120)
        Me.txt_EszamlaMasolatUtvonal.Name = "txt_EszamlaMasolatUtvonal"
        Me.txt_EszamlaMasolatUtvonal.Size = New System.Drawing.Size(408, 20)
        Me.txt_EszamlaMasolatUtvonal.TabIndex = 8
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(16, 144)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(408, 16)
        Me.Label35.TabIndex = 12
        Me.Label35.Text = "Az elkészült elektronikus számlákról másolat készítése ebbe a könyvtárba."
        '
        'grp_Virprint
        '
        Me.grp_Virprint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Virprint.Controls.Add(Me.txt_VanVirPrint)
        Me.grp_Virprint.Controls.Add(Me.Label63)
        Me.grp_Virprint.Location = New System.Drawing.Point(24, 603)
        Me.grp_Virprint.Name = "grp_Virprint"
        Me.grp_Virprint.Size = New System.Drawing.Size(884, 88)
        Me.grp_Virprint.TabIndex = 16
        Me.grp_Virprint.TabStop = False
        Me.grp_Virprint.Text = "Virtuális printer"
        '
        'txt_VanVirPrint
        '
        Me.txt_VanVirPrint.Location = New System.Drawing.Point(16, 48)
        Me.txt_VanVirPrint.Name = "txt_VanVirPrint"
        Me.txt_VanVirPrint.ReadOnly = True
        Me.txt_VanVirPrint.Size = New System.Drawing.Size(104, 20)
        Me.txt_VanVirPrint.TabIndex = 1
        Me.txt_VanVirPrint.Text = "..."
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(16, 32)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(228, 13)
        Me.Label63.TabIndex = 0
        Me.Label63.Text = "A rendszerhez tartozó virtuális printer jelen van:"
        '
        'grp_ZaltaVan
        '
        Me.grp_ZaltaVan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_ZaltaVan.Controls.Add(Me.lnk_Eszamla_KiszolgaloTeszt)
        Me.grp_ZaltaVan.Controls.Add(Me.lnk_Eszamla_KiszolgaloJelszo_lathato)
        Me.grp_ZaltaVan.Controls.Add(Me.lnk_EszamlaTesztFejlesztes)
        Me.grp_ZaltaVan.Controls.Add(Me.Label43)
        Me.grp_ZaltaVan.Controls.Add(Me.set_sql_txt_Eszamla_KiszolgaloJelszo)
        Me.grp_ZaltaVan.Controls.Add(Me.Label42)
        Me.grp_ZaltaVan.Controls.Add(Me.set_sql_txt_Eszamla_KiszolgaloFelhasznalo)
        Me.grp_ZaltaVan.Controls.Add(Me.set_sql_txt_Eszamla_KiszolgaloCime)
        Me.grp_ZaltaVan.Controls.Add(Me.Label41)
        Me.grp_ZaltaVan.Location = New System.Drawing.Point(24, 403)
        Me.grp_ZaltaVan.Name = "grp_ZaltaVan"
        Me.grp_ZaltaVan.Size = New System.Drawing.Size(884, 192)
        Me.grp_ZaltaVan.TabIndex = 0
        Me.grp_ZaltaVan.TabStop = False
        Me.grp_ZaltaVan.Text = "Zaltavan"
        '
        'lnk_Eszamla_KiszolgaloTeszt
        '
        Me.lnk_Eszamla_KiszolgaloTeszt.AutoSize = True
        Me.lnk_Eszamla_KiszolgaloTeszt.Location = New System.Drawing.Point(16, 168)
        Me.lnk_Eszamla_KiszolgaloTeszt.Name = "lnk_Eszamla_KiszolgaloTeszt"
        Me.lnk_Eszamla_KiszolgaloTeszt.Size = New System.Drawing.Size(33, 13)
        Me.lnk_Eszamla_KiszolgaloTeszt.TabIndex = 26
        Me.lnk_Eszamla_KiszolgaloTeszt.TabStop = True
        Me.lnk_Eszamla_KiszolgaloTeszt.Text = "Teszt"
        '
        'lnk_Eszamla_KiszolgaloJelszo_lathato
        '
        Me.lnk_Eszamla_KiszolgaloJelszo_lathato.AutoSize = True
        Me.lnk_Eszamla_KiszolgaloJelszo_lathato.Location = New System.Drawing.Point(392, 120)
        Me.lnk_Eszamla_KiszolgaloJelszo_lathato.Name = "lnk_Eszamla_KiszolgaloJelszo_lathato"
        Me.lnk_Eszamla_KiszolgaloJelszo_lathato.Size = New System.Drawing.Size(34, 13)
        Me.lnk_Eszamla_KiszolgaloJelszo_lathato.TabIndex = 25
        Me.lnk_Eszamla_KiszolgaloJelszo_lathato.TabStop = True
        Me.lnk_Eszamla_KiszolgaloJelszo_lathato.Text = "Mutat"
        '
        'lnk_EszamlaTesztFejlesztes
        '
        Me.lnk_EszamlaTesztFejlesztes.AutoSize = True
        Me.lnk_EszamlaTesztFejlesztes.Location = New System.Drawing.Point(104, 24)
        Me.lnk_EszamlaTesztFejlesztes.Name = "lnk_EszamlaTesztFejlesztes"
        Me.lnk_EszamlaTesztFejlesztes.Size = New System.Drawing.Size(29, 13)
        Me.lnk_EszamlaTesztFejlesztes.TabIndex = 24
        Me.lnk_EszamlaTesztFejlesztes.TabStop = True
        Me.lnk_EszamlaTesztFejlesztes.Text = "teszt"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(16, 120)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(39, 13)
        Me.Label43.TabIndex = 23
        Me.Label43.Text = "Jelszó:"
        '
        'set_sql_txt_Eszamla_KiszolgaloJelszo
        '
        Me.set_sql_txt_Eszamla_KiszolgaloJelszo.Location = New System.Drawing.Point(16, 136)
        Me.set_sql_txt_Eszamla_KiszolgaloJelszo.Name = "set_sql_txt_Eszamla_KiszolgaloJelszo"
        Me.set_sql_txt_Eszamla_KiszolgaloJelszo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.set_sql_txt_Eszamla_KiszolgaloJelszo.Size = New System.Drawing.Size(408, 20)
        Me.set_sql_txt_Eszamla_KiszolgaloJelszo.TabIndex = 22
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(16, 72)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(89, 13)
        Me.Label42.TabIndex = 21
        Me.Label42.Text = "Felhasználói név:"
        '
        'set_sql_txt_Eszamla_KiszolgaloFelhasznalo
        '
        Me.set_sql_txt_Eszamla_KiszolgaloFelhasznalo.Location = New System.Drawing.Point(16, 88)
        Me.set_sql_txt_Eszamla_KiszolgaloFelhasznalo.Name = "set_sql_txt_Eszamla_KiszolgaloFelhasznalo"
        Me.set_sql_txt_Eszamla_KiszolgaloFelhasznalo.Size = New System.Drawing.Size(408, 20)
        Me.set_sql_txt_Eszamla_KiszolgaloFelhasznalo.TabIndex = 20
        '
        'set_sql_txt_Eszamla_KiszolgaloCime
        '
        Me.set_sql_txt_Eszamla_KiszolgaloCime.Location = New System.Drawing.Point(16, 40)
        Me.set_sql_txt_Eszamla_KiszolgaloCime.Name = "set_sql_txt_Eszamla_KiszolgaloCime"
        Me.set_sql_txt_Eszamla_KiszolgaloCime.Size = New System.Drawing.Size(408, 20)
        Me.set_sql_txt_Eszamla_KiszolgaloCime.TabIndex = 18
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(16, 24)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(84, 13)
        Me.Label41.TabIndex = 17
        Me.Label41.Text = "Kiszolgáló címe:"
        '
        'lnk_ElektronikusSzamlaInfokWeben
        '
        Me.lnk_ElektronikusSzamlaInfokWeben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_ElektronikusSzamlaInfokWeben.AutoSize = True
        Me.lnk_ElektronikusSzamlaInfokWeben.Location = New System.Drawing.Point(24, 2537)
        Me.lnk_ElektronikusSzamlaInfokWeben.Name = "lnk_ElektronikusSzamlaInfokWeben"
        Me.lnk_ElektronikusSzamlaInfokWeben.Size = New System.Drawing.Size(147, 13)
        Me.lnk_ElektronikusSzamlaInfokWeben.TabIndex = 1
        Me.lnk_ElektronikusSzamlaInfokWeben.TabStop = True
        Me.lnk_ElektronikusSzamlaInfokWeben.Text = "További információk a weben"
        '
        'Label33
        '
        Me.Label33.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label33.Location = New System.Drawing.Point(24, 2497)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(456, 32)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "A Számlázó Program Modul és az E-számla Modul  együtt képes elektronikus aláírássa" & _
    "l és időbélyegzővel is ellátott számlákat készíteni, tárolni és az ügyfélnek ema" & _
    "ilben továbbítani."
        '
        'TabPage10
        '
        Me.TabPage10.AutoScroll = True
        Me.TabPage10.Controls.Add(Me.GroupBox14)
        Me.TabPage10.Controls.Add(Me.set_sql_chk_BejovoSzamlakModulhozKotelezoFileCsatolas)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(1151, 905)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "Dokumentum kezelés"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox14.Controls.Add(Me.set_sql_chk_IktatasVegenToroljeCsatoltFileokat)
        Me.GroupBox14.Controls.Add(Me.Label73)
        Me.GroupBox14.Controls.Add(Me.set_sql_txt_DokumentumRogzitesekorKiseroVonalkodCimkeFejlece)
        Me.GroupBox14.Controls.Add(Me.set_sql_chk_DokumentumRogzitesekorKiseroVonalkodCimkeNyomtatasa)
        Me.GroupBox14.Controls.Add(Me.set_sql_cmb_IktatasMaximalisFileMeretMb)
        Me.GroupBox14.Controls.Add(Me.Label67)
        Me.GroupBox14.Controls.Add(Me.set_sql_chk_EmailKuldeseIktataskor_FileokCsatolasa)
        Me.GroupBox14.Controls.Add(Me.set_sql_chk_EmailKuldeseIktataskorMasolatoknak)
        Me.GroupBox14.Controls.Add(Me.set_sql_chk_EmailKuldeseIktataskorUgyfelnek)
        Me.GroupBox14.Controls.Add(Me.set_sql_chk_IktatottDokumentumModositasaLehetseges)
        Me.GroupBox14.Controls.Add(Me.set_sql_chk_DokumentumRogzitesekorKotelezoFilecsatolas)
        Me.GroupBox14.Controls.Add(Me.Label32)
        Me.GroupBox14.Controls.Add(Me.Label31)
        Me.GroupBox14.Controls.Add(Me.set_sql_chk_EmailKuldeseIktataskorCimzettnek)
        Me.GroupBox14.Location = New System.Drawing.Point(24, 24)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(1105, 552)
        Me.GroupBox14.TabIndex = 0
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Dokumentumkezelő Program Modul"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(40, 456)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(139, 13)
        Me.Label73.TabIndex = 15
        Me.Label73.Text = "Kísérőcímke fejléc szövege"
        '
        'set_sql_txt_DokumentumRogzitesekorKiseroVonalkodCimkeFejlece
        '
        Me.set_sql_txt_DokumentumRogzitesekorKiseroVonalkodCimkeFejlece.Location = New System.Drawing.Point(40, 472)
        Me.set_sql_txt_DokumentumRogzitesekorKiseroVonalkodCimkeFejlece.MaxLength = 20
        Me.set_sql_txt_DokumentumRogzitesekorKiseroVonalkodCimkeFejlece.Name = "set_sql_txt_DokumentumRogzitesekorKiseroVonalkodCimkeFejlece"
        Me.set_sql_txt_DokumentumRogzitesekorKiseroVonalkodCimkeFejlece.Size = New System.Drawing.Size(240, 20)
        Me.set_sql_txt_DokumentumRogzitesekorKiseroVonalkodCimkeFejlece.TabIndex = 14
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(16, 340)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(260, 13)
        Me.Label67.TabIndex = 10
        Me.Label67.Text = "Csatolt / szkennelt fájlok maximális mérete (megabájt):"
        '
        'set_sql_chk_EmailKuldeseIktataskor_FileokCsatolasa
        '
        Me.set_sql_chk_EmailKuldeseIktataskor_FileokCsatolasa.AutoSize = True
        Me.set_sql_chk_EmailKuldeseIktataskor_FileokCsatolasa.Location = New System.Drawing.Point(48, 136)
        Me.set_sql_chk_EmailKuldeseIktataskor_FileokCsatolasa.Name = "set_sql_chk_EmailKuldeseIktataskor_FileokCsatolasa"
        Me.set_sql_chk_EmailKuldeseIktataskor_FileokCsatolasa.Size = New System.Drawing.Size(229, 17)
        Me.set_sql_chk_EmailKuldeseIktataskor_FileokCsatolasa.TabIndex = 9
        Me.set_sql_chk_EmailKuldeseIktataskor_FileokCsatolasa.Text = "Iktatott dokumentum csatolása az emailhez"
        Me.set_sql_chk_EmailKuldeseIktataskor_FileokCsatolasa.UseVisualStyleBackColor = True
        '
        'set_sql_chk_EmailKuldeseIktataskorMasolatoknak
        '
        Me.set_sql_chk_EmailKuldeseIktataskorMasolatoknak.AutoSize = True
        Me.set_sql_chk_EmailKuldeseIktataskorMasolatoknak.Location = New System.Drawing.Point(48, 80)
        Me.set_sql_chk_EmailKuldeseIktataskorMasolatoknak.Name = "set_sql_chk_EmailKuldeseIktataskorMasolatoknak"
        Me.set_sql_chk_EmailKuldeseIktataskorMasolatoknak.Size = New System.Drawing.Size(160, 17)
        Me.set_sql_chk_EmailKuldeseIktataskorMasolatoknak.TabIndex = 8
        Me.set_sql_chk_EmailKuldeseIktataskorMasolatoknak.Text = "Másolatban lévő felhasználó"
        Me.set_sql_chk_EmailKuldeseIktataskorMasolatoknak.UseVisualStyleBackColor = True
        '
        'set_sql_chk_EmailKuldeseIktataskorUgyfelnek
        '
        Me.set_sql_chk_EmailKuldeseIktataskorUgyfelnek.AutoSize = True
        Me.set_sql_chk_EmailKuldeseIktataskorUgyfelnek.Location = New System.Drawing.Point(48, 104)
        Me.set_sql_chk_EmailKuldeseIktataskorUgyfelnek.Name = "set_sql_chk_EmailKuldeseIktataskorUgyfelnek"
        Me.set_sql_chk_EmailKuldeseIktataskorUgyfelnek.Size = New System.Drawing.Size(56, 17)
        Me.set_sql_chk_EmailKuldeseIktataskorUgyfelnek.TabIndex = 7
        Me.set_sql_chk_EmailKuldeseIktataskorUgyfelnek.Text = "Ügyfél"
        Me.set_sql_chk_EmailKuldeseIktataskorUgyfelnek.UseVisualStyleBackColor = True
        '
        'set_sql_chk_IktatottDokumentumModositasaLehetseges
        '
        Me.set_sql_chk_IktatottDokumentumModositasaLehetseges.Location = New System.Drawing.Point(16, 280)
        Me.set_sql_chk_IktatottDokumentumModositasaLehetseges.Name = "set_sql_chk_IktatottDokumentumModositasaLehetseges"
        Me.set_sql_chk_IktatottDokumentumModositasaLehetseges.Size = New System.Drawing.Size(416, 48)
        Me.set_sql_chk_IktatottDokumentumModositasaLehetseges.TabIndex = 6
        Me.set_sql_chk_IktatottDokumentumModositasaLehetseges.Text = "Az iktatott dokumentumok legyenek módosíthatóak. Ellenkező esetben a hibásan ikta" & _
    "tott tételeket tévessé lehet tenni."
        Me.set_sql_chk_IktatottDokumentumModositasaLehetseges.UseVisualStyleBackColor = True
        '
        'set_sql_chk_DokumentumRogzitesekorKotelezoFilecsatolas
        '
        Me.set_sql_chk_DokumentumRogzitesekorKotelezoFilecsatolas.AutoSize = True
        Me.set_sql_chk_DokumentumRogzitesekorKotelezoFilecsatolas.Checked = True
        Me.set_sql_chk_DokumentumRogzitesekorKotelezoFilecsatolas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.set_sql_chk_DokumentumRogzitesekorKotelezoFilecsatolas.Location = New System.Drawing.Point(16, 256)
        Me.set_sql_chk_DokumentumRogzitesekorKotelezoFilecsatolas.Name = "set_sql_chk_DokumentumRogzitesekorKotelezoFilecsatolas"
        Me.set_sql_chk_DokumentumRogzitesekorKotelezoFilecsatolas.Size = New System.Drawing.Size(318, 17)
        Me.set_sql_chk_DokumentumRogzitesekorKotelezoFilecsatolas.TabIndex = 4
        Me.set_sql_chk_DokumentumRogzitesekorKotelezoFilecsatolas.Text = "Dokumentum rögzítésekor kötelező legalább egy fájlt csatolni."
        Me.set_sql_chk_DokumentumRogzitesekorKotelezoFilecsatolas.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(16, 192)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(416, 32)
        Me.Label32.TabIndex = 3
        Me.Label32.Text = "Az email értesítések működéséhez szükséges az E-Mail fülön is beállítani a küldés" & _
    "hez sükséges paramétereket!"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label31.Location = New System.Drawing.Point(24, 32)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(181, 13)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "E-Mail értesítéseket kapjanak:"
        '
        'set_sql_chk_EmailKuldeseIktataskorCimzettnek
        '
        Me.set_sql_chk_EmailKuldeseIktataskorCimzettnek.AutoSize = True
        Me.set_sql_chk_EmailKuldeseIktataskorCimzettnek.Location = New System.Drawing.Point(48, 56)
        Me.set_sql_chk_EmailKuldeseIktataskorCimzettnek.Name = "set_sql_chk_EmailKuldeseIktataskorCimzettnek"
        Me.set_sql_chk_EmailKuldeseIktataskorCimzettnek.Size = New System.Drawing.Size(118, 17)
        Me.set_sql_chk_EmailKuldeseIktataskorCimzettnek.TabIndex = 0
        Me.set_sql_chk_EmailKuldeseIktataskorCimzettnek.Text = "Címzett felhasználó"
        Me.set_sql_chk_EmailKuldeseIktataskorCimzettnek.UseVisualStyleBackColor = True
        '
        'set_sql_chk_BejovoSzamlakModulhozKotelezoFileCsatolas
        '
        Me.set_sql_chk_BejovoSzamlakModulhozKotelezoFileCsatolas.AutoSize = True
        Me.set_sql_chk_BejovoSzamlakModulhozKotelezoFileCsatolas.Location = New System.Drawing.Point(24, 592)
        Me.set_sql_chk_BejovoSzamlakModulhozKotelezoFileCsatolas.Name = "set_sql_chk_BejovoSzamlakModulhozKotelezoFileCsatolas"
        Me.set_sql_chk_BejovoSzamlakModulhozKotelezoFileCsatolas.Size = New System.Drawing.Size(325, 17)
        Me.set_sql_chk_BejovoSzamlakModulhozKotelezoFileCsatolas.TabIndex = 12
        Me.set_sql_chk_BejovoSzamlakModulhozKotelezoFileCsatolas.Text = "Bejövő Számlák Nyilvántartása Modul-hoz kötelező fájl csatolás"
        Me.set_sql_chk_BejovoSzamlakModulhozKotelezoFileCsatolas.UseVisualStyleBackColor = True
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.GroupBox15)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(1151, 905)
        Me.TabPage12.TabIndex = 11
        Me.TabPage12.Text = "Gyártás modul"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox15.Controls.Add(Me.set_sql_chk_GyartasiUtasitasInditasakorKeszletenKellLennieBeepuloknek)
        Me.GroupBox15.Location = New System.Drawing.Point(24, 24)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(1105, 72)
        Me.GroupBox15.TabIndex = 0
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Gyártás modul"
        '
        'set_sql_chk_GyartasiUtasitasInditasakorKeszletenKellLennieBeepuloknek
        '
        Me.set_sql_chk_GyartasiUtasitasInditasakorKeszletenKellLennieBeepuloknek.AutoSize = True
        Me.set_sql_chk_GyartasiUtasitasInditasakorKeszletenKellLennieBeepuloknek.Location = New System.Drawing.Point(24, 32)
        Me.set_sql_chk_GyartasiUtasitasInditasakorKeszletenKellLennieBeepuloknek.Name = "set_sql_chk_GyartasiUtasitasInditasakorKeszletenKellLennieBeepuloknek"
        Me.set_sql_chk_GyartasiUtasitasInditasakorKeszletenKellLennieBeepuloknek.Size = New System.Drawing.Size(371, 17)
        Me.set_sql_chk_GyartasiUtasitasInditasakorKeszletenKellLennieBeepuloknek.TabIndex = 0
        Me.set_sql_chk_GyartasiUtasitasInditasakorKeszletenKellLennieBeepuloknek.Text = "Gyártási utasítás indításakor készleten kell lennie a beépülő anyagoknak"
        Me.set_sql_chk_GyartasiUtasitasInditasakorKeszletenKellLennieBeepuloknek.UseVisualStyleBackColor = True
        '
        'TabPage13
        '
        Me.TabPage13.AutoScroll = True
        Me.TabPage13.Controls.Add(Me.grp_PenztarGepEgyebek)
        Me.TabPage13.Controls.Add(Me.grp_PenztarGepAutomatikusJelentes)
        Me.TabPage13.Controls.Add(Me.grp_PenztargepVonalkodFormatum)
        Me.TabPage13.Controls.Add(Me.grp_Penztargep)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(1151, 905)
        Me.TabPage13.TabIndex = 12
        Me.TabPage13.Text = "Pénztárgép"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'grp_PenztarGepEgyebek
        '
        Me.grp_PenztarGepEgyebek.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_PenztarGepEgyebek.Controls.Add(Me.set_sql_chk_PenztergepenFifoSzerintiKiadas)
        Me.grp_PenztarGepEgyebek.Location = New System.Drawing.Point(8, 488)
        Me.grp_PenztarGepEgyebek.Name = "grp_PenztarGepEgyebek"
        Me.grp_PenztarGepEgyebek.Size = New System.Drawing.Size(1121, 72)
        Me.grp_PenztarGepEgyebek.TabIndex = 5
        Me.grp_PenztarGepEgyebek.TabStop = False
        Me.grp_PenztarGepEgyebek.Text = "Egyebek"
        '
        'grp_PenztarGepAutomatikusJelentes
        '
        Me.grp_PenztarGepAutomatikusJelentes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_PenztarGepAutomatikusJelentes.Controls.Add(Me.set_sql_txt_AutomatikusPenztargepJelentes_TranzakciokTorlese)
        Me.grp_PenztarGepAutomatikusJelentes.Controls.Add(Me.lbl_AutomatikusPenztargepJelentes_EmailCim)
        Me.grp_PenztarGepAutomatikusJelentes.Controls.Add(Me.set_sql_txt_AutomatikusPenztargepJelentes_EmailCime)
        Me.grp_PenztarGepAutomatikusJelentes.Controls.Add(Me.set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva)
        Me.grp_PenztarGepAutomatikusJelentes.Location = New System.Drawing.Point(8, 352)
        Me.grp_PenztarGepAutomatikusJelentes.Name = "grp_PenztarGepAutomatikusJelentes"
        Me.grp_PenztarGepAutomatikusJelentes.Size = New System.Drawing.Size(1123, 126)
        Me.grp_PenztarGepAutomatikusJelentes.TabIndex = 4
        Me.grp_PenztarGepAutomatikusJelentes.TabStop = False
        Me.grp_PenztarGepAutomatikusJelentes.Text = "Automatikus jelentés készítése"
        '
        'lbl_AutomatikusPenztargepJelentes_EmailCim
        '
        Me.lbl_AutomatikusPenztargepJelentes_EmailCim.AutoSize = True
        Me.lbl_AutomatikusPenztargepJelentes_EmailCim.Enabled = False
        Me.lbl_AutomatikusPenztargepJelentes_EmailCim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_AutomatikusPenztargepJelentes_EmailCim.Location = New System.Drawing.Point(16, 48)
        Me.lbl_AutomatikusPenztargepJelentes_EmailCim.Name = "lbl_AutomatikusPenztargepJelentes_EmailCim"
        Me.lbl_AutomatikusPenztargepJelentes_EmailCim.Size = New System.Drawing.Size(119, 13)
        Me.lbl_AutomatikusPenztargepJelentes_EmailCim.TabIndex = 2
        Me.lbl_AutomatikusPenztargepJelentes_EmailCim.Text = "Címzett email címe:"
        '
        'set_sql_txt_AutomatikusPenztargepJelentes_EmailCime
        '
        Me.set_sql_txt_AutomatikusPenztargepJelentes_EmailCime.Enabled = False
        Me.set_sql_txt_AutomatikusPenztargepJelentes_EmailCime.Location = New System.Drawing.Point(16, 64)
        Me.set_sql_txt_AutomatikusPenztargepJelentes_EmailCime.Name = "set_sql_txt_AutomatikusPenztargepJelentes_EmailCime"
        Me.set_sql_txt_AutomatikusPenztargepJelentes_EmailCime.Size = New System.Drawing.Size(358, 20)
        Me.set_sql_txt_AutomatikusPenztargepJelentes_EmailCime.TabIndex = 1
        '
        'grp_PenztargepVonalkodFormatum
        '
        Me.grp_PenztargepVonalkodFormatum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_PenztargepVonalkodFormatum.Controls.Add(Me.grp_PenztargepUresGroupbox)
        Me.grp_PenztargepVonalkodFormatum.Controls.Add(Me.set_sql_nud__VonalkodSulyHosszKarakter)
        Me.grp_PenztargepVonalkodFormatum.Controls.Add(Me.Label20)
        Me.grp_PenztargepVonalkodFormatum.Location = New System.Drawing.Point(8, 264)
        Me.grp_PenztargepVonalkodFormatum.Name = "grp_PenztargepVonalkodFormatum"
        Me.grp_PenztargepVonalkodFormatum.Size = New System.Drawing.Size(1123, 80)
        Me.grp_PenztargepVonalkodFormatum.TabIndex = 3
        Me.grp_PenztargepVonalkodFormatum.TabStop = False
        Me.grp_PenztargepVonalkodFormatum.Text = "Vonalkód formátum"
        '
        'grp_PenztargepUresGroupbox
        '
        Me.grp_PenztargepUresGroupbox.Location = New System.Drawing.Point(-3, 78)
        Me.grp_PenztargepUresGroupbox.Name = "grp_PenztargepUresGroupbox"
        Me.grp_PenztargepUresGroupbox.Size = New System.Drawing.Size(576, 74)
        Me.grp_PenztargepUresGroupbox.TabIndex = 4
        Me.grp_PenztargepUresGroupbox.TabStop = False
        Me.grp_PenztargepUresGroupbox.Text = "GroupBox19"
        '
        'set_sql_nud__VonalkodSulyHosszKarakter
        '
        Me.set_sql_nud__VonalkodSulyHosszKarakter.Location = New System.Drawing.Point(16, 40)
        Me.set_sql_nud__VonalkodSulyHosszKarakter.Name = "set_sql_nud__VonalkodSulyHosszKarakter"
        Me.set_sql_nud__VonalkodSulyHosszKarakter.Size = New System.Drawing.Size(72, 20)
        Me.set_sql_nud__VonalkodSulyHosszKarakter.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(249, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Súly a vonalkód utolsó utolsó karaktereinek száma:"
        '
        'grp_Penztargep
        '
        Me.grp_Penztargep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Penztargep.Controls.Add(Me.lnk_PenztargepTorles)
        Me.grp_Penztargep.Controls.Add(Me.lnk_PenztargepModositas)
        Me.grp_Penztargep.Controls.Add(Me.lnk_PenztargepUj)
        Me.grp_Penztargep.Controls.Add(Me.Label56)
        Me.grp_Penztargep.Controls.Add(Me.grd_Penztargepek)
        Me.grp_Penztargep.Location = New System.Drawing.Point(8, 16)
        Me.grp_Penztargep.Name = "grp_Penztargep"
        Me.grp_Penztargep.Size = New System.Drawing.Size(1123, 245)
        Me.grp_Penztargep.TabIndex = 2
        Me.grp_Penztargep.TabStop = False
        Me.grp_Penztargep.Text = "Pénztárgép"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(24, 32)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(102, 13)
        Me.Label56.TabIndex = 1
        Me.Label56.Text = "Pénztárgépek listája"
        '
        'grd_Penztargepek
        '
        Me.grd_Penztargepek.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grd_Penztargepek.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.grd_Penztargepek.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grd_Penztargepek.DefaultCellStyle = DataGridViewCellStyle7
        Me.grd_Penztargepek.Location = New System.Drawing.Point(24, 48)
        Me.grd_Penztargepek.Name = "grd_Penztargepek"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grd_Penztargepek.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.grd_Penztargepek.Size = New System.Drawing.Size(1072, 144)
        Me.grd_Penztargepek.TabIndex = 0
        '
        'tp_Szerviz
        '
        Me.tp_Szerviz.Controls.Add(Me.grp_Szerviz)
        Me.tp_Szerviz.Location = New System.Drawing.Point(4, 22)
        Me.tp_Szerviz.Name = "tp_Szerviz"
        Me.tp_Szerviz.Size = New System.Drawing.Size(1151, 905)
        Me.tp_Szerviz.TabIndex = 14
        Me.tp_Szerviz.Text = "Szerviz"
        Me.tp_Szerviz.UseVisualStyleBackColor = True
        '
        'grp_Szerviz
        '
        Me.grp_Szerviz.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Szerviz.Controls.Add(Me.Panel1)
        Me.grp_Szerviz.Location = New System.Drawing.Point(16, 16)
        Me.grp_Szerviz.Name = "grp_Szerviz"
        Me.grp_Szerviz.Size = New System.Drawing.Size(1118, 879)
        Me.grp_Szerviz.TabIndex = 0
        Me.grp_Szerviz.TabStop = False
        Me.grp_Szerviz.Text = "Szerviz"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.set_sql_chk_Gepjarmu_MotorszamLehetAzonos)
        Me.Panel1.Controls.Add(Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjeleniteseBruttobanIs)
        Me.Panel1.Controls.Add(Me.set_sql_chk_Gepjarmu_RendszamMegadasaKotelezo)
        Me.Panel1.Controls.Add(Me.set_sql_chk_GepjarmuSzerviz_GépjármuMegjegyzesMezoNyomtatasa)
        Me.Panel1.Controls.Add(Me.set_sql_chk_SzervizbenMunkalapNeNyomtassonUgyfelAdatot)
        Me.Panel1.Controls.Add(Me.set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa)
        Me.Panel1.Controls.Add(Me.set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele)
        Me.Panel1.Controls.Add(Me.set_sql_chk_MunkalapKerdesNelkulNyomtat)
        Me.Panel1.Controls.Add(Me.set_sql_chk_MunkalapUgyfelEsSajatPeldanyNyomtatasa)
        Me.Panel1.Controls.Add(Me.set_sql_chk_SzervizSzamlazasraOsszesitve)
        Me.Panel1.Controls.Add(Me.set_sql_chk_SzervizbenMunkalaponSorszamVonalkoddal)
        Me.Panel1.Controls.Add(Me.set_sql_nud_SzervizHibajegyenEnnyiUresSorAtvettTetelekhez)
        Me.Panel1.Controls.Add(Me.set_sql_chk_GepjarmuSzerviz)
        Me.Panel1.Controls.Add(Me.Label69)
        Me.Panel1.Controls.Add(Me.set_sql_chk_EgySzamlaraCsakEgyHibajegykerulhet)
        Me.Panel1.Controls.Add(Me.set_sql_chk_GepjarmuSzerviz_KilometerKotelezo)
        Me.Panel1.Controls.Add(Me.set_sql_chk_GepjarmuSzerviz_UzemanyagSzintKotelezo)
        Me.Panel1.Controls.Add(Me.set_sql_chk_HibajegyletrehozasakorAzonnalHozzonLetreMunkalapotIs)
        Me.Panel1.Controls.Add(Me.set_sql_chk_GepjarmuSzerviz_MuszakiKotelezo)
        Me.Panel1.Controls.Add(Me.set_sql_chk_SzervizLaponHibaLeirasaKiemeltMeretbenNyomtatva)
        Me.Panel1.Controls.Add(Me.set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa)
        Me.Panel1.Controls.Add(Me.set_sql_chk_SzervizbenMunkalapraAtvettTelekListajaNyomtatasa)
        Me.Panel1.Controls.Add(Me.Label68)
        Me.Panel1.Controls.Add(Me.set_sql_chk_Szerviz_VallalasiDijMegadasaKotelezo)
        Me.Panel1.Controls.Add(Me.set_sql_nud_SzervizVallalasiHataridoNapokban)
        Me.Panel1.Controls.Add(Me.set_sql_chk_SzervizhataridomegadasaKotelezo)
        Me.Panel1.Controls.Add(Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese)
        Me.Panel1.Controls.Add(Me.set_sql_chk_SzervizbenMunkalapTerhelesMasikFelhasznaloval)
        Me.Panel1.Controls.Add(Me.set_sql_chk_MunkalapokonSzervizesModosithatArat)
        Me.Panel1.Controls.Add(Me.set_sql_chk_MunkalapGarosTeteleitSzamlaraNullaval)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1112, 860)
        Me.Panel1.TabIndex = 25
        '
        'set_sql_chk_MunkalapokonFizetendoOsszegMegjeleniteseBruttobanIs
        '
        Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjeleniteseBruttobanIs.AutoSize = True
        Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjeleniteseBruttobanIs.Location = New System.Drawing.Point(16, 264)
        Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjeleniteseBruttobanIs.Name = "set_sql_chk_MunkalapokonFizetendoOsszegMegjeleniteseBruttobanIs"
        Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjeleniteseBruttobanIs.Size = New System.Drawing.Size(306, 17)
        Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjeleniteseBruttobanIs.TabIndex = 33
        Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjeleniteseBruttobanIs.Text = "Munkalapokon fizetendő összeg megjelenítése bruttóban is"
        Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjeleniteseBruttobanIs.UseVisualStyleBackColor = True
        '
        'set_sql_chk_SzervizbenMunkalapNeNyomtassonUgyfelAdatot
        '
        Me.set_sql_chk_SzervizbenMunkalapNeNyomtassonUgyfelAdatot.AutoSize = True
        Me.set_sql_chk_SzervizbenMunkalapNeNyomtassonUgyfelAdatot.Location = New System.Drawing.Point(17, 770)
        Me.set_sql_chk_SzervizbenMunkalapNeNyomtassonUgyfelAdatot.Name = "set_sql_chk_SzervizbenMunkalapNeNyomtassonUgyfelAdatot"
        Me.set_sql_chk_SzervizbenMunkalapNeNyomtassonUgyfelAdatot.Size = New System.Drawing.Size(225, 17)
        Me.set_sql_chk_SzervizbenMunkalapNeNyomtassonUgyfelAdatot.TabIndex = 30
        Me.set_sql_chk_SzervizbenMunkalapNeNyomtassonUgyfelAdatot.Text = "Munkalapon ügyfél nevét ne nyomtassa ki"
        Me.set_sql_chk_SzervizbenMunkalapNeNyomtassonUgyfelAdatot.UseVisualStyleBackColor = True
        '
        'set_sql_chk_SzervizSzamlazasraOsszesitve
        '
        Me.set_sql_chk_SzervizSzamlazasraOsszesitve.AutoSize = True
        Me.set_sql_chk_SzervizSzamlazasraOsszesitve.Location = New System.Drawing.Point(16, 691)
        Me.set_sql_chk_SzervizSzamlazasraOsszesitve.Name = "set_sql_chk_SzervizSzamlazasraOsszesitve"
        Me.set_sql_chk_SzervizSzamlazasraOsszesitve.Size = New System.Drawing.Size(424, 17)
        Me.set_sql_chk_SzervizSzamlazasraOsszesitve.TabIndex = 23
        Me.set_sql_chk_SzervizSzamlazasraOsszesitve.Text = "Számlázáskor a hibajegy és munkalap infókat, végén egyben összesítve nyomtassa."
        Me.set_sql_chk_SzervizSzamlazasraOsszesitve.UseVisualStyleBackColor = True
        '
        'set_sql_chk_SzervizbenMunkalaponSorszamVonalkoddal
        '
        Me.set_sql_chk_SzervizbenMunkalaponSorszamVonalkoddal.AutoSize = True
        Me.set_sql_chk_SzervizbenMunkalaponSorszamVonalkoddal.Location = New System.Drawing.Point(16, 532)
        Me.set_sql_chk_SzervizbenMunkalaponSorszamVonalkoddal.Name = "set_sql_chk_SzervizbenMunkalaponSorszamVonalkoddal"
        Me.set_sql_chk_SzervizbenMunkalaponSorszamVonalkoddal.Size = New System.Drawing.Size(289, 17)
        Me.set_sql_chk_SzervizbenMunkalaponSorszamVonalkoddal.TabIndex = 25
        Me.set_sql_chk_SzervizbenMunkalaponSorszamVonalkoddal.Text = "Hibajegy, munkalap sorszáma vonalkóddal is nyomtatva"
        Me.set_sql_chk_SzervizbenMunkalaponSorszamVonalkoddal.UseVisualStyleBackColor = True
        '
        'set_sql_nud_SzervizHibajegyenEnnyiUresSorAtvettTetelekhez
        '
        Me.set_sql_nud_SzervizHibajegyenEnnyiUresSorAtvettTetelekhez.Location = New System.Drawing.Point(16, 467)
        Me.set_sql_nud_SzervizHibajegyenEnnyiUresSorAtvettTetelekhez.Name = "set_sql_nud_SzervizHibajegyenEnnyiUresSorAtvettTetelekhez"
        Me.set_sql_nud_SzervizHibajegyenEnnyiUresSorAtvettTetelekhez.Size = New System.Drawing.Size(120, 20)
        Me.set_sql_nud_SzervizHibajegyenEnnyiUresSorAtvettTetelekhez.TabIndex = 20
        '
        'set_sql_chk_GepjarmuSzerviz
        '
        Me.set_sql_chk_GepjarmuSzerviz.AutoSize = True
        Me.set_sql_chk_GepjarmuSzerviz.Location = New System.Drawing.Point(16, 16)
        Me.set_sql_chk_GepjarmuSzerviz.Name = "set_sql_chk_GepjarmuSzerviz"
        Me.set_sql_chk_GepjarmuSzerviz.Size = New System.Drawing.Size(216, 17)
        Me.set_sql_chk_GepjarmuSzerviz.TabIndex = 0
        Me.set_sql_chk_GepjarmuSzerviz.Text = "Gépjárműszerviz funkciók bekapcsolása"
        Me.set_sql_chk_GepjarmuSzerviz.UseVisualStyleBackColor = True
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(16, 451)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(316, 13)
        Me.Label69.TabIndex = 19
        Me.Label69.Text = "Kinyomtatott hibajegyen ennyi kézzel kitölthető sor átvett tételhez:"
        '
        'set_sql_chk_GepjarmuSzerviz_KilometerKotelezo
        '
        Me.set_sql_chk_GepjarmuSzerviz_KilometerKotelezo.AutoSize = True
        Me.set_sql_chk_GepjarmuSzerviz_KilometerKotelezo.Enabled = False
        Me.set_sql_chk_GepjarmuSzerviz_KilometerKotelezo.Location = New System.Drawing.Point(45, 49)
        Me.set_sql_chk_GepjarmuSzerviz_KilometerKotelezo.Name = "set_sql_chk_GepjarmuSzerviz_KilometerKotelezo"
        Me.set_sql_chk_GepjarmuSzerviz_KilometerKotelezo.Size = New System.Drawing.Size(319, 17)
        Me.set_sql_chk_GepjarmuSzerviz_KilometerKotelezo.TabIndex = 13
        Me.set_sql_chk_GepjarmuSzerviz_KilometerKotelezo.Text = "Hibafelvételi lapon kilóméteróra értékének megadása kötelező"
        Me.set_sql_chk_GepjarmuSzerviz_KilometerKotelezo.UseVisualStyleBackColor = True
        '
        'set_sql_chk_GepjarmuSzerviz_UzemanyagSzintKotelezo
        '
        Me.set_sql_chk_GepjarmuSzerviz_UzemanyagSzintKotelezo.AutoSize = True
        Me.set_sql_chk_GepjarmuSzerviz_UzemanyagSzintKotelezo.Enabled = False
        Me.set_sql_chk_GepjarmuSzerviz_UzemanyagSzintKotelezo.Location = New System.Drawing.Point(45, 73)
        Me.set_sql_chk_GepjarmuSzerviz_UzemanyagSzintKotelezo.Name = "set_sql_chk_GepjarmuSzerviz_UzemanyagSzintKotelezo"
        Me.set_sql_chk_GepjarmuSzerviz_UzemanyagSzintKotelezo.Size = New System.Drawing.Size(286, 17)
        Me.set_sql_chk_GepjarmuSzerviz_UzemanyagSzintKotelezo.TabIndex = 14
        Me.set_sql_chk_GepjarmuSzerviz_UzemanyagSzintKotelezo.Text = "Hibafelvételi lapon üzemanyagszint megadása kötelező"
        Me.set_sql_chk_GepjarmuSzerviz_UzemanyagSzintKotelezo.UseVisualStyleBackColor = True
        '
        'set_sql_chk_HibajegyletrehozasakorAzonnalHozzonLetreMunkalapotIs
        '
        Me.set_sql_chk_HibajegyletrehozasakorAzonnalHozzonLetreMunkalapotIs.AutoSize = True
        Me.set_sql_chk_HibajegyletrehozasakorAzonnalHozzonLetreMunkalapotIs.Location = New System.Drawing.Point(16, 200)
        Me.set_sql_chk_HibajegyletrehozasakorAzonnalHozzonLetreMunkalapotIs.Name = "set_sql_chk_HibajegyletrehozasakorAzonnalHozzonLetreMunkalapotIs"
        Me.set_sql_chk_HibajegyletrehozasakorAzonnalHozzonLetreMunkalapotIs.Size = New System.Drawing.Size(310, 17)
        Me.set_sql_chk_HibajegyletrehozasakorAzonnalHozzonLetreMunkalapotIs.TabIndex = 22
        Me.set_sql_chk_HibajegyletrehozasakorAzonnalHozzonLetreMunkalapotIs.Text = "Hibajegy létrehozásakor azonnal hozzon létre munkalapot is."
        Me.set_sql_chk_HibajegyletrehozasakorAzonnalHozzonLetreMunkalapotIs.UseVisualStyleBackColor = True
        '
        'set_sql_chk_GepjarmuSzerviz_MuszakiKotelezo
        '
        Me.set_sql_chk_GepjarmuSzerviz_MuszakiKotelezo.AutoSize = True
        Me.set_sql_chk_GepjarmuSzerviz_MuszakiKotelezo.Enabled = False
        Me.set_sql_chk_GepjarmuSzerviz_MuszakiKotelezo.Location = New System.Drawing.Point(45, 97)
        Me.set_sql_chk_GepjarmuSzerviz_MuszakiKotelezo.Name = "set_sql_chk_GepjarmuSzerviz_MuszakiKotelezo"
        Me.set_sql_chk_GepjarmuSzerviz_MuszakiKotelezo.Size = New System.Drawing.Size(336, 17)
        Me.set_sql_chk_GepjarmuSzerviz_MuszakiKotelezo.TabIndex = 16
        Me.set_sql_chk_GepjarmuSzerviz_MuszakiKotelezo.Text = "Hibafelvételi lapon műszaki érvényességének megadása kötelező"
        Me.set_sql_chk_GepjarmuSzerviz_MuszakiKotelezo.UseVisualStyleBackColor = True
        '
        'set_sql_chk_SzervizbenMunkalapraAtvettTelekListajaNyomtatasa
        '
        Me.set_sql_chk_SzervizbenMunkalapraAtvettTelekListajaNyomtatasa.AutoSize = True
        Me.set_sql_chk_SzervizbenMunkalapraAtvettTelekListajaNyomtatasa.Location = New System.Drawing.Point(16, 499)
        Me.set_sql_chk_SzervizbenMunkalapraAtvettTelekListajaNyomtatasa.Name = "set_sql_chk_SzervizbenMunkalapraAtvettTelekListajaNyomtatasa"
        Me.set_sql_chk_SzervizbenMunkalapraAtvettTelekListajaNyomtatasa.Size = New System.Drawing.Size(270, 17)
        Me.set_sql_chk_SzervizbenMunkalapraAtvettTelekListajaNyomtatasa.TabIndex = 17
        Me.set_sql_chk_SzervizbenMunkalapraAtvettTelekListajaNyomtatasa.Text = "Munkalapon is nyomtassa ki az átvett tételek listáját"
        Me.set_sql_chk_SzervizbenMunkalapraAtvettTelekListajaNyomtatasa.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(16, 152)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(214, 13)
        Me.Label68.TabIndex = 1
        Me.Label68.Text = "Alapértelmezett vállalási határidő napokban:"
        '
        'set_sql_chk_Szerviz_VallalasiDijMegadasaKotelezo
        '
        Me.set_sql_chk_Szerviz_VallalasiDijMegadasaKotelezo.AutoSize = True
        Me.set_sql_chk_Szerviz_VallalasiDijMegadasaKotelezo.Location = New System.Drawing.Point(16, 424)
        Me.set_sql_chk_Szerviz_VallalasiDijMegadasaKotelezo.Name = "set_sql_chk_Szerviz_VallalasiDijMegadasaKotelezo"
        Me.set_sql_chk_Szerviz_VallalasiDijMegadasaKotelezo.Size = New System.Drawing.Size(326, 17)
        Me.set_sql_chk_Szerviz_VallalasiDijMegadasaKotelezo.TabIndex = 15
        Me.set_sql_chk_Szerviz_VallalasiDijMegadasaKotelezo.Text = "Hibabejegy felvételekor várható vállalási díj megadása kötelező"
        Me.set_sql_chk_Szerviz_VallalasiDijMegadasaKotelezo.UseVisualStyleBackColor = True
        '
        'set_sql_nud_SzervizVallalasiHataridoNapokban
        '
        Me.set_sql_nud_SzervizVallalasiHataridoNapokban.Location = New System.Drawing.Point(16, 168)
        Me.set_sql_nud_SzervizVallalasiHataridoNapokban.Name = "set_sql_nud_SzervizVallalasiHataridoNapokban"
    End Sub
End Class
