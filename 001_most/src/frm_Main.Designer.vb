Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FájlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeállításokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FelhasználóAdataiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents KilépésToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SúgóToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NévjegyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TörzsadatokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÜgyfelekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MennyiségiEgységekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PénznemekÉsBankszámlákToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FizetésiMódokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÁFAKulcsokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AblakokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BizonylatzáróSzövegekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FelhasználókÉsEngedélyekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FelhasználóiCsoportokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FelhasználókToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EngedélyekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents HázipénztárAlapadatokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PénztárToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KiadásiPénztárbizonylatKészítéseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BevételiPénztárbizonylatRögzítéseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BizonylatokMegtekintéseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SzámlázásToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÚjSzámlaKészítéseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SzámlázásWebáruházbólToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BizonylatMűveletekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BizonylatTömbökToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TételekÉsSzolgáltatásokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BzonylatkísárőSzövegekEmailbenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÚjÁrajánlatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÚjSzállítólevélToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
