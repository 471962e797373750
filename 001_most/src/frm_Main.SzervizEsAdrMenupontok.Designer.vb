Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmd_fix_EgyediToolbarBeallitasa As ToolStripButton
    Friend WithEvents ToolStripMenuItem25 As ToolStripSeparator
    Friend WithEvents EUAdószámEllenőrzéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsl_Adatbazis As ToolStripStatusLabel
    Friend WithEvents tsl_ures As ToolStripStatusLabel
    Friend WithEvents tsl_Nyelv As ToolStripStatusLabel
    Friend WithEvents ÜgyfélEgyediÁrakToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SzervizToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÚjÜgyféligényRögzítéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SzervizToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents HibaBejelentésiMódokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SzervizStátuszokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BejelentettHibákToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PTGSZLAHToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SzükségesModulokBeÉsKikapcsolásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As ToolStripSeparator
    Friend WithEvents SzervizfeladatokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SablonSzövegekToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HIbafelvételilapZárószövegeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MunkalapZárószövegeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ElkészültJavításEmailÉrtesítőjeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RaktárakEngedélyeiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SzervizSzámlázásToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem26 As ToolStripSeparator
    Friend WithEvents SzervizAdatokTörléseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÁFAKimutatásToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CsoportosSzámlázásToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÜgyfélCsoportSzámlázáshozToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CsoportosSzámlákNyomtatásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BelepesiKepernyoAtlepeseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ADRToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ADR_torzsadatok As ToolStripMenuItem
    Friend WithEvents UNSzerintiOsztályokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ADRVeszélyesÁrukÖsszesítőToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ADRVeszélyesÁrukÖsszesítőkMegtekintéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SzállításiKategóriákToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UNSzámokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ADRFufarokmányraNyomtatandóSzövegToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FoglalásokKezeléseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÁrkategóriaÉsTételcsoportÁrrésToolStripMenuItem As ToolStripMenuItem
End Class
