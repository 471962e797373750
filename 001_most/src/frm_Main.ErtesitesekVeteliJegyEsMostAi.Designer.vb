Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents ÁrlistaXMLbőlCSVKonverterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnu_VeteliJegy As ToolStripMenuItem
    Friend WithEvents ÚjVételiJegyRögzítéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VételiJegyekMegtekintéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem53 As ToolStripSeparator
    Friend WithEvents VételiJegyTömbökToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TesztEmailKüldéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem54 As ToolStripSeparator
    Friend WithEvents RendelésBeolvasásaRekordNyílásZáróToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem55 As ToolStripSeparator
    Friend WithEvents NAVOnlineSzámlaRendszerébőlToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents pnl_ProgressBarMegsem As Panel
    Friend WithEvents cmd_ProgressBarMegsem As Button
    Friend WithEvents lbl_Szoveg As Label
    Friend WithEvents EDIRendelésekÉlesForrásbólToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EDIRendelésekFájlbólToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem56 As ToolStripSeparator
    Friend WithEvents cmd_Ertesitesek As ToolStripSplitButton
    Friend WithEvents BefizetetlenKimenőSzámlákToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HibásNAVSzámlaAdatszolgáltatásToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NemBevételezettBejövőSzámlákToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KifizetetlenBejövőSzámlákToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem57 As ToolStripSeparator
    Friend WithEvents BeállításToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ÜgyfélCsoportokToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem58 As ToolStripSeparator
    Friend WithEvents imglst_Ertesitesek As ImageList
    Friend WithEvents ElektronikusSzámlaEgyenlegToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem59 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem60 As ToolStripSeparator
    Friend WithEvents LejártHatáridejűTermékAPolconToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FutárszolgáladFeladásiNaplóToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem61 As ToolStripSeparator
    Friend WithEvents cmd_mostai As ToolStripButton
    Friend WithEvents pnl_MostAiMarketing As Panel
    Friend WithEvents pnl_MostAiMarketing_Szoveg As Label
    Friend WithEvents pnl_MostAiMarketing_Cim As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents img_MostAiMarketing_Close As PictureBox
    Friend WithEvents ÚjVIESellenőrzésToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VIESellenőrzésiNaplóToolStripMenuItem As ToolStripMenuItem
End Class
