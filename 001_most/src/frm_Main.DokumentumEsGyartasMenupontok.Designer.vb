Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents LeltárKorrekcióFelrögzítéseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RaktárBizonylatokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdatátadásKettősKönyvitelreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SúgóToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SajátJelszóMegváltoztatásaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmi_VonalSajatJelszoAlatt As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DokumentumKezelésToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IktatókönyvekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IktatókönyvekEngedélyeiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DokumentumokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IktatásToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeresésToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_IktatásToolStripMenuItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmd_KeresésToolStripMenuItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IktatókönyvTárgyakToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IktathatnakToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MegtekinthetikToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÖsszeállításiListákToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÚjBejövőRendelésToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_ÚjBejövőRendelésToolStripMenuItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BizonylatTömbökEngedélyeiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GyártásToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VevőiRendelésekKezeléseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdatbázisSzervizToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AktuálisAlapanyagIgénToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GyártásiUtasításToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KészreJelentésToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TelepülésJegyzékToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlapanyagIgényGyártásiTételenkéntToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlapanyagIgényÖsszesítveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GyártásiNaplóMegtekintéseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ÁrkategóriákToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÁrkategóriaElnevezésekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TételekÁrkategóriaÁraiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tmr_Penztargep As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DokumentumFormátumokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
