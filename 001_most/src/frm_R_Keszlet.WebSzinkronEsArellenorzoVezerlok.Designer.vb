Partial Class frm_R_Keszlet
    Inherits System.Windows.Forms.Form


    Friend WithEvents chk_TeteltorzsbenEladasiArBeirva As CheckBox
    Friend WithEvents LejáratiLOTMennyiségekTételenkéntToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ctm_Zennotor As ContextMenuStrip
    Friend WithEvents KészletAdatokÉsÁrakFrissítéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TerméktörzsMentéseFájlbaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents TerméktörzsMentéseFájlbaVonalkódnyomtatóhozToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_Szetbont As Button
    Friend WithEvents grp_Arellenorzo As GroupBox
    Friend WithEvents rdo_AE_OlcsobbanJott As RadioButton
    Friend WithEvents rdo_AE_DragabbanJott As RadioButton
    Friend WithEvents rdo_AE_Osszes As RadioButton
    Friend WithEvents Button1 As Button
    Friend WithEvents grp_datumSzures As GroupBox
    Friend WithEvents cmb_DatumMezo As ComboBox
    Friend WithEvents Usr_DatumTolIg1 As usr_DatumTolIg
    Friend WithEvents grp_Webaruhaz As GroupBox
    Friend WithEvents chk_WebaruhazbanMegjelenik As CheckBox
    Friend WithEvents cmb_MinimumKeszlet As ComboBox
    Friend WithEvents cmd_Maxpaketta_KeszletSzinkron As Button
    Friend WithEvents lnk_Maxpaketta_KeszletSzinkron As LinkLabel
    Friend WithEvents lnk_Selmebex_KeszletSzinkron As LinkLabel
    Friend WithEvents lnk_FoglalasokMegtekintese As LinkLabel
    Friend WithEvents cmd_WebSzinkron As Button
    Friend WithEvents grp_Egyeb As GroupBox
    Friend WithEvents chk_Aktiv As CheckBox
    Friend WithEvents cmd_Rendelesre As Button
    Friend WithEvents mnu_Webszinkron As ContextMenuStrip
    Friend WithEvents MennyiségekBeállításaWebenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EladásiÁrakBeállításaWebenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lnk_PolcHelyImport As LinkLabel
    Friend WithEvents Label2 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents UsrCmb_Beszallito As usr_ComboKeresovel
    Friend WithEvents cmd_Ujraszamol As Button
    Friend WithEvents cmnu_Ujraszamol As ContextMenuStrip
    Friend WithEvents CsúsztatottNettóBeszerzésiÁtlagárKiszámolásaToolStripMenuItem As ToolStripMenuItem
End Class
