Partial Class frm_t_Torzskarbantarto
    Inherits System.Windows.Forms.Form

    Friend WithEvents VonalkódCímkeNyomtatásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_Extra9 As Button
    Friend WithEvents EgyediBeszállítóiÁrImportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents pnl_Pt_t_tetel_szures As Panel
    Friend WithEvents chk_NemNullaEladásiArak As CheckBox
    Friend WithEvents MinimumKészletBeállításaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents chk_MinimumKeszletBeallitva As CheckBox
    Friend WithEvents lnk_OsszesTetelMinimumKeszletNullara As LinkLabel
    Friend WithEvents usrcmb_TetelCsoport As usr_ComboKeresovel
    Friend WithEvents cmnu_Arkezeles As ContextMenuStrip
    Friend WithEvents AkcióToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EgységesÁrváltoztatásToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_Extra10 As Button
    Friend WithEvents cmnu_WebaruhazIllesztesek As ContextMenuStrip
    Friend WithEvents TételekLetöltéseWebáruházbólToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_Extra11 As Button
    Friend WithEvents CarTruckVanBesorolásFeltöltéseXpartÁllománybólToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmnu_RaktarUrites As ContextMenuStrip
    Friend WithEvents KiválasztottRaktárralKapcsolatosRészlegesTörlésToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MindenRaktárraVonatkozóTörlésToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImageList16x16 As ImageList
    Friend WithEvents TételtörzsLetöltéseÉsvagyFrissítéseWebáruházbólToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_Extra12 As Button
    Friend WithEvents cmd_Extra13 As Button
    Friend WithEvents cmnu_EDI As ContextMenuStrip
    Friend WithEvents PRICATKüldésToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HivatalosListaárImportálásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lnk_tetelekInaktivalasa As LinkLabel
    Friend WithEvents cmd_Extra14 As Button
    Friend WithEvents lnk_Extra11 As LinkLabel
    Friend WithEvents RaktárKészleténekNulláraÁllításaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VonalkódokImportálásaLétezőTételekhezToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmb_DuplikalttetelekSzurese As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Usr_DatumTolIg2 As usr_DatumTolIg
    Friend WithEvents cmb_DatumMezoSzureshez As ComboBox
    Friend WithEvents RaktárKészleténekÁtmozgatásaMásikRaktárbaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
End Class
