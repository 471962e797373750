Partial Class frm_M_BizonylatMuveletek
    Inherits System.Windows.Forms.Form

    Friend WithEvents FoglalRendelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lbl_ElolegVagyVegszamla As Label
    Friend WithEvents cmb_ElolegVagyVegszamla As ComboBox
    Friend WithEvents BelépésANAVOnlineSzámlaRenszerbeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AktuálisSzámlaMentéseNAV20XMLFormátumbanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BizonylatKüléseEmailMellékletbenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lnk_KeszletFoglalas As LinkLabel
    Friend WithEvents cmb_CsoportosSzamla As ComboBox
    Friend WithEvents lbl_CsoportosSzamla As Label
    Friend WithEvents lnk_PRITEFEN_Gyorsbeallitas As LinkLabel
    Friend WithEvents cmnu_PRITEFEN_Gyorsszuro As ContextMenuStrip
    Friend WithEvents TömegesDíjbekérőkKészítéseUtalásToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TömegesDíjbekérőkKészítéseKészpénzToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TömegesSzamlaKészítéseUtánvétToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripSeparator
    Friend WithEvents TömegesSzámlaKészítéseDíjbekérőbőlÁtutalásToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AktuálisSzámlaMentéseNAV30XMLFormátumbanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NullaKulcsosÁFATételekNAV30MegfelelőjénekMegváltoztatásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KijelöltSzámlákTechnikaiÉrvénytelenítéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UsrChkLst_tetelcsoportok As usr_CheckedListbox
    Friend WithEvents tp_TetelCsoportraOsszevont As TabPage
    Friend WithEvents UsrGrd_TetelCsoportraOsszevon As usr_datagridview
    Friend WithEvents BindingNavigator1 As BindingNavigator
    Friend WithEvents tp_IdoszakraOsszevon As TabPage
    Friend WithEvents lbl_Idoszak As Label
    Friend WithEvents cmb_Idoszak As ComboBox
    Friend WithEvents UsrGrd_Idoszak As usr_datagridview
    Friend WithEvents object_c0ee4d2e_1fa8_4315_9f4a_560735028002 As BindingNavigator
    Friend WithEvents egyedi_MenuElvalasztoVonal As ToolStripSeparator
    Friend WithEvents egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents grp_EgyediMezoSzures As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_EgyediAdatmezoKereses As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmb_EgyediAdatmezoNeve As ComboBox
    Friend WithEvents tp_SzolgaltatasVagytetel As TabPage
    Friend WithEvents UsrGrd_SzolgaltatasVagyTetel As usr_datagridview
    Friend WithEvents tp_EgyediMezore As TabPage
    Friend WithEvents UsrGrd_EgyediMezore As usr_datagridview
    Friend WithEvents cmb_EgyediMezore As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents tp_UgyfelEstetelreOsszevon As TabPage
    Friend WithEvents UsrGrd_UgyfelreEstetelreOsszevon As usr_datagridview
End Class
