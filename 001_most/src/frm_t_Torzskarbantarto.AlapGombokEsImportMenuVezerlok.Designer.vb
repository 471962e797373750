Partial Class frm_t_Torzskarbantarto
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmd_Felvitel As System.Windows.Forms.Button
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Modositas As System.Windows.Forms.Button
    Friend WithEvents cmd_Torles As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lbl_Felvitel As System.Windows.Forms.Label
    Friend WithEvents lbl_Torles As System.Windows.Forms.Label
    Friend WithEvents lbl_Modositas As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents cmd_Extra1 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmd_Import As System.Windows.Forms.Button
    Friend WithEvents cmd_Extra2 As System.Windows.Forms.Button
    Friend WithEvents cmd_Extra3 As System.Windows.Forms.Button
    Friend WithEvents cmnu_BizonylatKitoltes As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmd_Extra4 As System.Windows.Forms.Button
    Friend WithEvents cmnu_VonalkodNyomtatas As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SzűrésSzerintÖsszesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SzűrésSzerintCsakGyorskódosTételekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_Extra5 As System.Windows.Forms.Button
    Friend WithEvents cmd_Extra6 As System.Windows.Forms.Button
    Friend WithEvents cmnu_teteltorzsImportok As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TételekÉsSzolgáltatásokImportálásaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LétezőTételekÁrmezőinekMódosításaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_Extra7 As System.Windows.Forms.Button
    Friend WithEvents grp_Szures As System.Windows.Forms.GroupBox
    Friend WithEvents pnl_WebaruhazraSzures As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_Webaruhazak As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents KeresztreferenciaCikkszámokImportálásaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TételtAzonosítóVonalkódokMegadásaToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As Windows.Forms.ToolStripSeparator
    Friend WithEvents pnl_BalOldaliGombok As Windows.Forms.Panel
    Friend WithEvents MercedeszÁrlistaImportálásQuaviNixToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_Extra8 As Windows.Forms.Button
    Friend WithEvents lnk_Extra2 As Windows.Forms.LinkLabel
    Friend WithEvents TermékRészletesLeírásánakImportálásaToolStripMenuItem As Windows.Forms.ToolStripMenuItem
End Class
