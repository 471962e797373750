Partial Class frm_R_Keszlet
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txt_Raktar As Label
    Friend WithEvents cmb_Raktar As ComboBox
    Friend WithEvents cmd_AnyagKarton As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents cmd_Nyomtatása As Button
    Friend WithEvents ctm_Nyomtatas As ContextMenuStrip
    Friend WithEvents KészletListaNyomtatásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LeltárÍvNyomtatásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents cmd_Foglalasok As Button
    Friend WithEvents lbl_TetelCsoport As Label
    Friend WithEvents cmb_TetelCsoport As ComboBox
    Friend WithEvents cmd_KeszletModositas As Button
    Friend WithEvents grp_SzuresMennyiseg As GroupBox
    Friend WithEvents rdo_VanKeszleten As RadioButton
    Friend WithEvents rdo_NullaVagyNullaAlattiNemVoltKeszleten As RadioButton
    Friend WithEvents rdo_NullaVagyNullaAlattiVoltKeszleten As RadioButton
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents KészletMennyiségÉrtékkelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents chk_TetelreOsszevon As CheckBox
    Friend WithEvents cmd_GyariSzamokMegtekintése As Button
    Friend WithEvents ctm_FoglalasRendeles As ContextMenuStrip
    Friend WithEvents mnu_tetelLefoglalasa As ToolStripMenuItem
    Friend WithEvents mnu_FoglalasokMegtekintese As ToolStripMenuItem
    Friend WithEvents grp_UgyfelreSzabottAr As GroupBox
    Friend WithEvents UsrCmb_Ugyfel As usr_ComboKeresovel
    Friend WithEvents chk_AlapertelmezettAr As CheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents grp_GyariSzam As GroupBox
    Friend WithEvents txt_GyariSzam As TextBox
    Friend WithEvents lbl_GyariSzam As Label
    Friend WithEvents UsrCmb_Rendszam As usr_ComboKeresovel
    Friend WithEvents lnk_gyariszamSzerkeszt As LinkLabel
    Friend WithEvents ÁrlistaNyomtatásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_LejaratiDatumokMegtekintese As Button
    Friend WithEvents lnk_LejaratiDatumSzerkeszt As LinkLabel
    Friend WithEvents ÁrcímkeNyomtatásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_Zennotor As Button
    Friend WithEvents chk_HIbasLejaratiDatumok As CheckBox
End Class
