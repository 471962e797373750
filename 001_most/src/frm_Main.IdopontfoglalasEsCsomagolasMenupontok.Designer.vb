Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents TételÉsSzolgáltatásForgalomBizonylatokAlapjánToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnl_HalozatiHiba As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents EmailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FájlToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KönyvtárToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MunkalapraKötelezőTételekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdatfeladásFutárszolgálatFeléToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zennotor_WebáruházKészletSzinkronToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÜgyfélreÖsszesítettMozgásokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CsomagolásToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CsomagÖsszeállításToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CsomagolásiAdatokBöngészéseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsl_ZennotorMod As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MBEDIKapcsolatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÁrlistaBeolvasásToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_DemoModulokBeKi As System.Windows.Forms.ToolStripButton
    Friend WithEvents BevételekÉsKiadásokBizonylatonkéntToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents RaktárPolchelyekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IdőpontfoglalásToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IdőpontFoglaláshozKiválaszthatóSzolgáltatásokToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MunkanapokFelviteleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MunkabeosztásFelviteleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IdőpontFoglalásÉsLemondásToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FoglalásNaplóMegtekintéseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MunkalapKiadásaÉsVisszavételeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SegítőkMunkalaphozToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bgw_MobilVonalkodolvaso As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripMenuItem37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents KiemeltTermékekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsl_MostVonalkodolvasoMobil As ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem38 As ToolStripSeparator
    Friend WithEvents FájlokTömegesCsatolásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WeoldalFordításaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OnlineSzámlarendszerBejelentkezésiAdataiToolStripMenuItem As ToolStripMenuItem
End Class
