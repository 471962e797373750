Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents DokumentumElhelyezéselToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TételÉsSzolgáltatásCsoportokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BejövőSzámlákToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÚjBejövőSzámlaRögzítéseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BejövőSzámlákKezeléseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_BejovoSzamlakVonal As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DokumentumKitöltőSablonokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Lekerdezesek As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÜgyfélKimutatásokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LegjobbÜgyfelekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LeggyakrabbanVásárlóÜgyfelekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TételKimutatásToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LegnagyobbÉrtékbenFogyóTételekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LegtöbbAlkalommalVásároltTételekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PénzforgalmiAdatokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BevételekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KiadásokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BevételÉsKiadásEgyüttToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_PénztárgépesEladásToolStripMenuItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PénztárgépToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PénztárgépesEladásToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NyugtaAlapjánSzámlaNyomtatásaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PénztárgépForgalomLekérdezéseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PénztárgépKimutatásokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NapiBevételToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsl_FelhasznaloCsoport As ToolStripStatusLabel
    Friend WithEvents PgSqlMonitor1 As Devart.Data.PostgreSql.PgSqlMonitor
    Friend WithEvents tsl_PtLogo As ToolStripStatusLabel
    Friend WithEvents EDIRendelésekBeolvasásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AdatátadásNAVNyomtatványkitöltőhözToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PTGSZLAAToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem24 As ToolStripSeparator
    Friend WithEvents ÜgyfélKedvezményekTételÉsSzolgáltatásCsoportokraToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BizonylatokÖsszevonvaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÁtlagosKosárértékToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RaktárKészletKorrekcióOkokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents txt_fix_KeresesSugoban As ToolStripTextBox
    Friend WithEvents lbl_fix_1 As ToolStripLabel
    Friend WithEvents sep_fix_1 As ToolStripSeparator
End Class
