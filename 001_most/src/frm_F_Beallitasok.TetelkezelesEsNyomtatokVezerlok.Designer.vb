Partial Class frm_F_Beallitasok
    Inherits System.Windows.Forms.Form

    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents set_reg_txt_BizonylatKiallitasUtanXmlExportIde As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents lnk_OsszesBizonylatExportalasaXmlbe As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_DolgozomExportXml As System.Windows.Forms.Label
    Friend WithEvents set_sql_chk_UgyfelKodgeneralasa As System.Windows.Forms.CheckBox
    Friend WithEvents set_sql_chk_TetelModositasaKeszBizonylatonMegengedett As System.Windows.Forms.CheckBox
    Friend WithEvents lnk_SmtpAdatok_gmail As System.Windows.Forms.LinkLabel
    Friend WithEvents set_sql_nud_EgysegarTizedeseinekSzama As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents grp_Virprint As System.Windows.Forms.GroupBox
    Friend WithEvents txt_VanVirPrint As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents set_sql_chk_IFA_bekapcsolva As System.Windows.Forms.CheckBox
    Friend WithEvents lnk_EdiKodMiEz As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents set_reg_chk_POS_Nyomtato_Bekapcsolva As System.Windows.Forms.CheckBox
    Friend WithEvents lnk_POSteszt As System.Windows.Forms.LinkLabel
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents set_reg_cmb_POS_Nyomtato As System.Windows.Forms.ComboBox
    Friend WithEvents pct_PosPrinter As System.Windows.Forms.PictureBox
    Friend WithEvents set_sql_cmb_SulyMertekegysegNeve As System.Windows.Forms.ComboBox
    Friend WithEvents set_sql_chk_SulyMertekegyseg As System.Windows.Forms.CheckBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents set_sql_cmb_IktatasMaximalisFileMeretMb As System.Windows.Forms.ComboBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents set_sql_chk_GyariSzamHasznalata As System.Windows.Forms.CheckBox
    Friend WithEvents set_sql_nud_MennyisegTizedeseinekSzama As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents set_sql_txt_EmailSmtpEmailBCC As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents set_sql_chk_BejovoSzamlakModulhozKotelezoFileCsatolas As System.Windows.Forms.CheckBox
    Friend WithEvents set_sql_chk_BizonylatKiallitasUtanXmlExportIde_Cegenkent As System.Windows.Forms.CheckBox
    Friend WithEvents set_sql_chk_RaktarFoglalasokatNeToroljeAutomatikusan As System.Windows.Forms.CheckBox
    Friend WithEvents set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat As System.Windows.Forms.RadioButton
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents set_sql_nud_ArresMinimumFigyelese As System.Windows.Forms.NumericUpDown
    Friend WithEvents set_sql_txt__CikkszamEloUtotagElvalaszto As System.Windows.Forms.TextBox
    Friend WithEvents lbl_CikkszamEloUtotagElvalaszto As System.Windows.Forms.Label
    Friend WithEvents set_sql_chk_VonalkodAutomataGeneralasa As System.Windows.Forms.CheckBox
    Friend WithEvents set_sql_chk_RaktarBevetelezeskorUtolsoBeszerzesiArFeklinalasa As System.Windows.Forms.CheckBox
    Friend WithEvents set_sql_chk_RaktarBevetelezeskorMennyisegNullaLegyen As System.Windows.Forms.CheckBox
    Friend WithEvents grp_PenztargepVonalkodFormatum As System.Windows.Forms.GroupBox
    Friend WithEvents set_sql_nud__VonalkodSulyHosszKarakter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents set_reg_cmb_Vonalkod_Nyomtato As System.Windows.Forms.ComboBox
    Friend WithEvents set_reg_chk_Vonalkod_Nyomtato_Bekapcsolva As System.Windows.Forms.CheckBox
    ' A főablak ezzel indítja a mobil vonalkódolvasó figyelőjét (bgw_MobilVonalkodolvaso).
    Friend WithEvents set_reg_chk_MostVonalkodolvasoMobilBekapcs As New System.Windows.Forms.CheckBox With {.Name = "set_reg_chk_MostVonalkodolvasoMobilBekapcs", .Text = "Mobil vonalkódolvasó (telefon) fogadása", .AutoSize = True, .Location = New System.Drawing.Point(200, 24)}
    Friend WithEvents set_reg_chk_NekeszuljonBiztonsagiMentes As CheckBox
    Friend WithEvents lbl_BiztonsagiMentesKonyvtara As Label
    Friend WithEvents set_sql_chk_EmailKikapcsolva As CheckBox
    Friend WithEvents tp_Szerviz As TabPage
    Friend WithEvents grp_Szerviz As GroupBox
End Class
