Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents nti_PtRobot As NotifyIcon
    Friend WithEvents cmnu_PtRobot As ContextMenuStrip
    Friend WithEvents ÜtemezésFuttatásaMostToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RobotKikapcsolásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LépcsőzetesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VízszintesElrendezésToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FüggőlegesElrendezésToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents INVRPTKüldéskészletToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KörnyezetvédelmiTermékdíjToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DíjtételekToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TételCsoportForgalomBizonylatAlapjánToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_TesztFejlesztes As ToolStripButton
    Friend WithEvents VáltozóTételekToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem50 As ToolStripSeparator
    Friend WithEvents CSIRiportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents bgw_ShopRenterWebSzinkron As System.ComponentModel.BackgroundWorker
    Friend WithEvents tsp_ShopRenter As ToolStripProgressBar
    Friend WithEvents BuzonylatLáncokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÚjKimenőRendelésKészítéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_ÚjKimenőRendelésKészítéseToolStripMenuItem As ToolStripButton
    Friend WithEvents KimenőRendelésekMegtekitéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LemorzsolódóTételekÉsÜgyfelekToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents nti_Chat As NotifyIcon
    Friend WithEvents GyártmányToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnu_GepjarmuKategoriak As ToolStripMenuItem
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents ÜgyfélhívóToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÜgyfélablakTörzsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SzolgáltatásokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÜgyfélablakésszolgáltatásösszekapcsolásToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SzolgáltatásÉsFelhasználóÖsszekapcsolásToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem31 As ToolStripSeparator
    Friend WithEvents ÜgyfélbekérőToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÜgyfélhívóBeállításokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SzolgáltatásKategóriákToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÜgyfélhívóAdatokLekérdezéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem51 As ToolStripSeparator
    Friend WithEvents RendelésekLetöltéseWebáruházbólToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem52 As ToolStripSeparator
End Class
