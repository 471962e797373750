Partial Class frm_M_BizonylatMuveletek
    Inherits System.Windows.Forms.Form

    Friend WithEvents ÁFAÖsszesítőListaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TételekÖsszesítettListájaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmb_FokonyviSzam As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents chk_Teljesitheto As CheckBox
    Friend WithEvents Usr_DatumTolIg1 As usr_DatumTolIg
    Friend WithEvents cmd_EmailKuldes As Button
    Friend WithEvents lbl_TR_Koltseghely As Label
    Friend WithEvents txt_TR_Koltseghely As TextBox
    Friend WithEvents cmnu_Modositas As ContextMenuStrip
    Friend WithEvents MennyiségMódosításaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BizonylatMódosításaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_TR_KoltseghelyekSzamolasa As Button
    Friend WithEvents cmnu_EmailKuldes As ContextMenuStrip
    Friend WithEvents ÁltalánosEmailKüldéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FizetésiEmlékeztetőKüldéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TételesListaExportálásaTruckRepairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NETA_elvalaszto As ToolStripSeparator
    Friend WithEvents NETAÖsszesítésBizonylatraToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents tp_Bizonylatok As TabPage
    Friend WithEvents tp_TetelreOsszevont As TabPage
    Friend WithEvents tp_UgyfelreOsszevont As TabPage
    Friend WithEvents UsrGrd_TetelreOsszevon As usr_datagridview
    Friend WithEvents UsrGrd_UgyfelreOsszevon As usr_datagridview
    Friend WithEvents imglst_TabControl As ImageList
    Friend WithEvents cmb_Ugyfel As usr_ComboKeresovel
    Friend WithEvents AlapértelmezettNAVSzámlaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BizonylatBővítettAdatokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lnk_NavOnlineSzamlaStatusz As LinkLabel
    Friend WithEvents cmnu_NAV_OnlineSzamla As ContextMenuStrip
    Friend WithEvents AktuálisSzámlaStátuszaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÖsszesNeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CsakANemDONESzámlákatMutassaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents KapcsolódoInformációkToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents cmd_TetelMenu As Button
    Friend WithEvents cmnu_TetelMenu As ContextMenuStrip
End Class
