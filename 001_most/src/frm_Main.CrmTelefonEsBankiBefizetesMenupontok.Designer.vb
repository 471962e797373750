Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents BizonylatokKészítéseFájlbólToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BankiBefizetésekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BankiBefizetésekBeolvasásaFájlbólToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BankiBefizetésekNaplóToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeállításokToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SMSElkészültJavításSzövegeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsp_ProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents RaktárRendelésPozíciókToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SMSBeérkezettRendelésSzövegeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SMSKüldésNaplóToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FelhőbeMentésBeállításaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TelefonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HíváskezelőIndításaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HívásnaplóToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BeállításToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VoIPKapcsolatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem43 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem44 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CRMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÚjEsetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeladatokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem46 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FőFolyamatokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlFolyamatokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolyamatbanLévőÜgyekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AktuálisIntézőToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem48 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OrszágListaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GyorsBizonylatKeresőToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmr_KeepAlive As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem49 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TetelreOsszesitettMozgasokMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RendelésekFelolvasásaMDToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents SzállításiParaméterekToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents GépkocsiToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents KüldésToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem45 As Windows.Forms.ToolStripSeparator
    Friend WithEvents ÜgyfélSzerződésekToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents AkciósÁrakToolStripMenuItem As Windows.Forms.ToolStripMenuItem
End Class
