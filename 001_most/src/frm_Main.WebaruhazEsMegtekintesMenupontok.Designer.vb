Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents RögzítettÁrfolyamokÁrszámoláshozToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RendelésreFeladottTételekToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WebáruházBeállításokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_BizonylatMűveletekToolStripMenuItem As ToolStripSplitButton
    Friend WithEvents ÁrajánlatokMegtekintéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DíjbekérőkMegtekintéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SzállítólevelekMegtekintéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BejövőRendelésekMegtekintéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SzámlákMegtekintéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÁrfolyamLekérdezésToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Lekerdezes_WebáruházAdatokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BeÉsKilpésekNaplójaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KereséselkÉsEredményekToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EladottÁrukBeszerzésiÉrtékeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KészletértékLekérdezésToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WebáruházAlapbeállításokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem27 As ToolStripSeparator
    Friend WithEvents TartalmakToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenüpontokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WeboldalFelepitesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TételÉsSzolgáltatásStruktúraToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem28 As ToolStripSeparator
    Friend WithEvents BejelentkezésiNaplóToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TartalomtípusokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem29 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem30 As ToolStripSeparator
    Friend WithEvents GépjárműTörzsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HibajegyCsoportokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TöbbSzervizKezeléseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AdóhatóságiEllenőrzésiAdatszolgáltatásToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KiadásTúraAlapjánToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GaldevikEDIInterfaceBeállításaiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GaldevikEDIÜzenetkezelésBeállításaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GaldevikEDIÜzenetekOlvasásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem32 As ToolStripSeparator
    Friend WithEvents SLSRPTKüldésToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HírlevélFeliratkozásToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VevőForgalomBizonylatokAlapjánToolStripMenuItem1 As ToolStripMenuItem
End Class
