Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    'A FrmTmrLoadTick csak fejlesztői gépen vagy a RalleTia cégnél mutatja meg.
    Friend WithEvents RendelésBeolvasásaRalleTiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FájlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeállításokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FelhasználóAdataiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.KilépésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SúgóToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NévjegyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TörzsadatokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÜgyfelekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MennyiségiEgységekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PénznemekÉsBankszámlákToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FizetésiMódokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÁFAKulcsokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AblakokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BizonylatzáróSzövegekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.FelhasználókÉsEngedélyekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FelhasználóiCsoportokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FelhasználókToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.EngedélyekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.HázipénztárAlapadatokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.PénztárToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KiadásiPénztárbizonylatKészítéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BevételiPénztárbizonylatRögzítéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.BizonylatokMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzámlázásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÚjSzámlaKészítéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzámlázásWebáruházbólToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.BizonylatMűveletekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BizonylatTömbökToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TételekÉsSzolgáltatásokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BzonylatkísárőSzövegekEmailbenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÚjÁrajánlatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÚjSzállítólevélToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÚjDíjbekérőKészítéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmd_ÚjÁrajánlatToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.cmd_ÚjSzámlaKészítéseToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.cmd_ÚjDíjbekérőKészítéseToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.cmd_ÚjSzállítólevélToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmd_SzámlázásWebáruházbólToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmd_KiadásiPénztárbizonylatKészítéseToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.cmd_BevételiPénztárbizonylatRögzítéseToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.cmd_BizonylatokMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmd_ÜgyfelekToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.cmd_TételekÉsSzolgáltatásokToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.AdatbázisMentéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.AdatbázisVisszatöltéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TermékAktiválásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip_BuborekTipp = New System.Windows.Forms.ToolTip(Me.components)
        Me.ÚjVerzióEllenőrzéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ImportálásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZaldaVikSzámlázóÉsHázipénztárProgrambólToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZaldaVikIRATDokumentumkezelőProgrambólToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsl_FelhasznaloNeve = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsl_Szerver = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsl_Datum = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsl_CegNeve = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.MegrendelésFeladásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmd_EUAdószámEllenőrzése = New System.Windows.Forms.ToolStripButton()
        Me.ImgyenesTávsegítToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.RaktárToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BevételezésRaktárbaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KészletMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RaktárakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmd_BevételezésRaktárbaToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.cmd_KészletMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.LeltárKorrekcióFelrögzítéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RaktárBizonylatokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdatátadásKettősKönyvitelreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SúgóToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SajátJelszóMegváltoztatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmi_VonalSajatJelszoAlatt = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.DokumentumKezelésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IktatókönyvekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IktatókönyvekEngedélyeiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DokumentumokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IktatásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeresésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmd_IktatásToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.cmd_KeresésToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.IktatókönyvTárgyakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IktathatnakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MegtekinthetikToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖsszeállításiListákToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÚjBejövőRendelésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmd_ÚjBejövőRendelésToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.BizonylatTömbökEngedélyeiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GyártásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VevőiRendelésekKezeléseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdatbázisSzervizToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AktuálisAlapanyagIgénToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GyártásiUtasításToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KészreJelentésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.TelepülésJegyzékToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlapanyagIgényGyártásiTételenkéntToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlapanyagIgényÖsszesítveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.GyártásiNaplóMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ÁrkategóriákToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÁrkategóriaElnevezésekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TételekÁrkategóriaÁraiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmr_Penztargep = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.DokumentumFormátumokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DokumentumElhelyezéselToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TételÉsSzolgáltatásCsoportokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BejövőSzámlákToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÚjBejövőSzámlaRögzítéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BejövőSzámlákKezeléseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_BejovoSzamlakVonal = New System.Windows.Forms.ToolStripSeparator()
        Me.DokumentumKitöltőSablonokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Lekerdezesek = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÜgyfélKimutatásokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LegjobbÜgyfelekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeggyakrabbanVásárlóÜgyfelekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TételKimutatásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LegnagyobbÉrtékbenFogyóTételekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LegtöbbAlkalommalVásároltTételekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PénzforgalmiAdatokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BevételekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KiadásokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripSeparator()
        Me.BevételÉsKiadásEgyüttToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmd_PénztárgépesEladásToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.PénztárgépToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PénztárgépesEladásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NyugtaAlapjánSzámlaNyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PénztárgépForgalomLekérdezéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PénztárgépKimutatásokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NapiBevételToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsl_FelhasznaloCsoport = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PgSqlMonitor1 = New Devart.Data.PostgreSql.PgSqlMonitor()
        Me.tsl_PtLogo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.EDIRendelésekBeolvasásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdatátadásNAVNyomtatványkitöltőhözToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PTGSZLAAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ÜgyfélKedvezményekTételÉsSzolgáltatásCsoportokraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BizonylatokÖsszevonvaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÁtlagosKosárértékToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RaktárKészletKorrekcióOkokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txt_fix_KeresesSugoban = New System.Windows.Forms.ToolStripTextBox()
        Me.lbl_fix_1 = New System.Windows.Forms.ToolStripLabel()
        Me.sep_fix_1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmd_fix_EgyediToolbarBeallitasa = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripSeparator()
        Me.EUAdószámEllenőrzéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsl_Adatbazis = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsl_ures = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsl_Nyelv = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ÜgyfélEgyediÁrakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzervizToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÚjÜgyféligényRögzítéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzervizToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HibaBejelentésiMódokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzervizStátuszokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BejelentettHibákToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PTGSZLAHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzükségesModulokBeÉsKikapcsolásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.SzervizfeladatokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SablonSzövegekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HIbafelvételilapZárószövegeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MunkalapZárószövegeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElkészültJavításEmailÉrtesítőjeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RaktárakEngedélyeiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzervizSzámlázásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripSeparator()
        Me.SzervizAdatokTörléseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÁFAKimutatásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CsoportosSzámlázásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÜgyfélCsoportSzámlázáshozToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CsoportosSzámlákNyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BelepesiKepernyoAtlepeseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADR_torzsadatok = New System.Windows.Forms.ToolStripMenuItem()
        Me.UNSzerintiOsztályokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADRVeszélyesÁrukÖsszesítőToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADRVeszélyesÁrukÖsszesítőkMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzállításiKategóriákToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UNSzámokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADRFufarokmányraNyomtatandóSzövegToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FoglalásokKezeléseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÁrkategóriaÉsTételcsoportÁrrésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RögzítettÁrfolyamokÁrszámoláshozToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RendelésreFeladottTételekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebáruházBeállításokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmd_BizonylatMűveletekToolStripMenuItem = New System.Windows.Forms.ToolStripSplitButton()
        Me.ÁrajánlatokMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DíjbekérőkMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzállítólevelekMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BejövőRendelésekMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzámlákMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÁrfolyamLekérdezésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lekerdezes_WebáruházAdatokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeÉsKilpésekNaplójaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KereséselkÉsEredményekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EladottÁrukBeszerzésiÉrtékeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KészletértékLekérdezésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebáruházAlapbeállításokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripSeparator()
        Me.TartalmakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenüpontokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeboldalFelepitesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TételÉsSzolgáltatásStruktúraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripSeparator()
        Me.BejelentkezésiNaplóToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TartalomtípusokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripSeparator()
        Me.GépjárműTörzsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HibajegyCsoportokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TöbbSzervizKezeléseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdóhatóságiEllenőrzésiAdatszolgáltatásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KiadásTúraAlapjánToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GaldevikEDIInterfaceBeállításaiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GaldevikEDIÜzenetkezelésBeállításaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GaldevikEDIÜzenetekOlvasásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripSeparator()
        Me.SLSRPTKüldésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HírlevélFeliratkozásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VevőForgalomBizonylatokAlapjánToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TételÉsSzolgáltatásForgalomBizonylatokAlapjánToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pnl_HalozatiHiba = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.EmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FájlToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KönyvtárToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MunkalapraKötelezőTételekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdatfeladásFutárszolgálatFeléToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zennotor_WebáruházKészletSzinkronToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÜgyfélreÖsszesítettMozgásokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripSeparator()
        Me.CsomagolásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CsomagÖsszeállításToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CsomagolásiAdatokBöngészéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsl_ZennotorMod = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MBEDIKapcsolatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÁrlistaBeolvasásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmd_DemoModulokBeKi = New System.Windows.Forms.ToolStripButton()
        Me.BevételekÉsKiadásokBizonylatonkéntToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.RaktárPolchelyekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripSeparator()
        Me.IdőpontfoglalásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IdőpontFoglaláshozKiválaszthatóSzolgáltatásokToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MunkanapokFelviteleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MunkabeosztásFelviteleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripSeparator()
        Me.IdőpontFoglalásÉsLemondásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FoglalásNaplóMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MunkalapKiadásaÉsVisszavételeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripSeparator()
        Me.SegítőkMunkalaphozToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bgw_MobilVonalkodolvaso = New System.ComponentModel.BackgroundWorker()
        Me.ToolStripMenuItem37 = New System.Windows.Forms.ToolStripSeparator()
        Me.KiemeltTermékekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsl_MostVonalkodolvasoMobil = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripMenuItem38 = New System.Windows.Forms.ToolStripSeparator()
        Me.FájlokTömegesCsatolásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeoldalFordításaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineSzámlarendszerBejelentkezésiAdataiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BizonylatokKészítéseFájlbólToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankiBefizetésekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankiBefizetésekBeolvasásaFájlbólToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankiBefizetésekNaplóToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeállításokToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem39 = New System.Windows.Forms.ToolStripSeparator()
        Me.SMSElkészültJavításSzövegeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsp_ProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.RaktárRendelésPozíciókToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SMSBeérkezettRendelésSzövegeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem40 = New System.Windows.Forms.ToolStripSeparator()
        Me.SMSKüldésNaplóToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem41 = New System.Windows.Forms.ToolStripSeparator()
        Me.FelhőbeMentésBeállításaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TelefonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HíváskezelőIndításaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HívásnaplóToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem42 = New System.Windows.Forms.ToolStripSeparator()
        Me.BeállításToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VoIPKapcsolatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem43 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem44 = New System.Windows.Forms.ToolStripSeparator()
        Me.CRMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÚjEsetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeladatokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem46 = New System.Windows.Forms.ToolStripSeparator()
        Me.FőFolyamatokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlFolyamatokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolyamatbanLévőÜgyekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem47 = New System.Windows.Forms.ToolStripSeparator()
        Me.AktuálisIntézőToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem48 = New System.Windows.Forms.ToolStripSeparator()
        Me.OrszágListaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GyorsBizonylatKeresőToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmr_KeepAlive = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripMenuItem49 = New System.Windows.Forms.ToolStripSeparator()
        Me.TetelreOsszesitettMozgasokMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RendelésekFelolvasásaMDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzállításiParaméterekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GépkocsiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KüldésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem45 = New System.Windows.Forms.ToolStripSeparator()
        Me.ÜgyfélSzerződésekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AkciósÁrakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.nti_PtRobot = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmnu_PtRobot = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ÜtemezésFuttatásaMostToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RobotKikapcsolásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LépcsőzetesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VízszintesElrendezésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FüggőlegesElrendezésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.INVRPTKüldéskészletToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KörnyezetvédelmiTermékdíjToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DíjtételekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TételCsoportForgalomBizonylatAlapjánToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmd_TesztFejlesztes = New System.Windows.Forms.ToolStripButton()
        Me.VáltozóTételekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem50 = New System.Windows.Forms.ToolStripSeparator()
        Me.CSIRiportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bgw_ShopRenterWebSzinkron = New System.ComponentModel.BackgroundWorker()
        Me.tsp_ShopRenter = New System.Windows.Forms.ToolStripProgressBar()
        Me.BuzonylatLáncokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÚjKimenőRendelésKészítéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmd_ÚjKimenőRendelésKészítéseToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.KimenőRendelésekMegtekitéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LemorzsolódóTételekÉsÜgyfelekToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.nti_Chat = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.GyártmányToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_GepjarmuKategoriak = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ÜgyfélhívóToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÜgyfélablakTörzsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzolgáltatásokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÜgyfélablakésszolgáltatásösszekapcsolásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzolgáltatásÉsFelhasználóÖsszekapcsolásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripSeparator()
        Me.ÜgyfélbekérőToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÜgyfélhívóBeállításokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzolgáltatásKategóriákToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÜgyfélhívóAdatokLekérdezéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem51 = New System.Windows.Forms.ToolStripSeparator()
        Me.RendelésekLetöltéseWebáruházbólToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem52 = New System.Windows.Forms.ToolStripSeparator()
        Me.ÁrlistaXMLbőlCSVKonverterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_VeteliJegy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÚjVételiJegyRögzítéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VételiJegyekMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem53 = New System.Windows.Forms.ToolStripSeparator()
        Me.VételiJegyTömbökToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TesztEmailKüldéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem54 = New System.Windows.Forms.ToolStripSeparator()
        Me.RendelésBeolvasásaRekordNyílásZáróToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem55 = New System.Windows.Forms.ToolStripSeparator()
        Me.NAVOnlineSzámlaRendszerébőlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnl_ProgressBarMegsem = New System.Windows.Forms.Panel()
        Me.cmd_ProgressBarMegsem = New System.Windows.Forms.Button()
        Me.lbl_Szoveg = New System.Windows.Forms.Label()
        Me.EDIRendelésekÉlesForrásbólToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EDIRendelésekFájlbólToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem56 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmd_Ertesitesek = New System.Windows.Forms.ToolStripSplitButton()
        Me.BefizetetlenKimenőSzámlákToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HibásNAVSzámlaAdatszolgáltatásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NemBevételezettBejövőSzámlákToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KifizetetlenBejövőSzámlákToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem57 = New System.Windows.Forms.ToolStripSeparator()
        Me.BeállításToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÜgyfélCsoportokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem58 = New System.Windows.Forms.ToolStripSeparator()
        Me.imglst_Ertesitesek = New System.Windows.Forms.ImageList(Me.components)
        Me.ElektronikusSzámlaEgyenlegToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem59 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem60 = New System.Windows.Forms.ToolStripSeparator()
        Me.LejártHatáridejűTermékAPolconToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FutárszolgáladFeladásiNaplóToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem61 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmd_mostai = New System.Windows.Forms.ToolStripButton()
        Me.pnl_MostAiMarketing = New System.Windows.Forms.Panel()
        Me.pnl_MostAiMarketing_Szoveg = New System.Windows.Forms.Label()
        Me.pnl_MostAiMarketing_Cim = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.img_MostAiMarketing_Close = New System.Windows.Forms.PictureBox()
        Me.ÚjVIESellenőrzésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VIESellenőrzésiNaplóToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RendelésBeolvasásaRalleTiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.cmnu_PtRobot.SuspendLayout()
        Me.pnl_HalozatiHiba.SuspendLayout()
        Me.pnl_ProgressBarMegsem.SuspendLayout()
        Me.pnl_MostAiMarketing.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_MostAiMarketing_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FájlToolStripMenuItem, Me.TörzsadatokToolStripMenuItem, Me.SzámlázásToolStripMenuItem, Me.BejövőSzámlákToolStripMenuItem, Me.mnu_VeteliJegy, Me.PénztárToolStripMenuItem, Me.PénztárgépToolStripMenuItem1, Me.RaktárToolStripMenuItem, Me.GyártásToolStripMenuItem, Me.SzervizToolStripMenuItem, Me.IdőpontfoglalásToolStripMenuItem, Me.DokumentumokToolStripMenuItem, Me.CRMToolStripMenuItem, Me.ÜgyfélhívóToolStripMenuItem, Me.TelefonToolStripMenuItem, Me.WebáruházBeállításokToolStripMenuItem, Me.mnu_Lekerdezesek, Me.AblakokToolStripMenuItem, Me.SúgóToolStripMenuItem})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.MdiWindowListItem = Me.AblakokToolStripMenuItem
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1184, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.FájlToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FelhasználóAdataiToolStripMenuItem, Me.BeállításokToolStripMenuItem, Me.SajátJelszóMegváltoztatásaToolStripMenuItem, Me.tsmi_VonalSajatJelszoAlatt, Me.BelepesiKepernyoAtlepeseToolStripMenuItem, Me.ToolStripMenuItem16, Me.AdatbázisMentéseToolStripMenuItem, Me.AdatbázisVisszatöltéseToolStripMenuItem, Me.AdatbázisSzervizToolStripMenuItem, Me.FelhőbeMentésBeállításaToolStripMenuItem, Me.ToolStripMenuItem9, Me.ImportálásToolStripMenuItem, Me.AdatátadásKettősKönyvitelreToolStripMenuItem, Me.AdatátadásNAVNyomtatványkitöltőhözToolStripMenuItem, Me.AdóhatóságiEllenőrzésiAdatszolgáltatásToolStripMenuItem, Me.ToolStripMenuItem41, Me.SzükségesModulokBeÉsKikapcsolásaToolStripMenuItem, Me.ToolStripSeparator1, Me.KilépésToolStripMenuItem})
        Me.FájlToolStripMenuItem.Name = "FájlToolStripMenuItem"
        Me.FájlToolStripMenuItem.Text = "Fájl"
        Me.FelhasználóAdataiToolStripMenuItem.Name = "FelhasználóAdataiToolStripMenuItem"
        Me.FelhasználóAdataiToolStripMenuItem.Text = "Cégadatok"
        Me.BeállításokToolStripMenuItem.Name = "BeállításokToolStripMenuItem"
        Me.BeállításokToolStripMenuItem.Text = "Beállítások"
        Me.SajátJelszóMegváltoztatásaToolStripMenuItem.Name = "SajátJelszóMegváltoztatásaToolStripMenuItem"
        Me.SajátJelszóMegváltoztatásaToolStripMenuItem.Text = "Saját jelszó megváltoztatása"
        Me.tsmi_VonalSajatJelszoAlatt.Name = "tsmi_VonalSajatJelszoAlatt"
        Me.BelepesiKepernyoAtlepeseToolStripMenuItem.Name = "BelepesiKepernyoAtlepeseToolStripMenuItem"
        Me.BelepesiKepernyoAtlepeseToolStripMenuItem.Text = "Belépési képernyő átlépése"
        Me.BelepesiKepernyoAtlepeseToolStripMenuItem.CheckOnClick = True
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.AdatbázisMentéseToolStripMenuItem.Name = "AdatbázisMentéseToolStripMenuItem"
        Me.AdatbázisMentéseToolStripMenuItem.Text = "Adatbázis mentése"
        Me.AdatbázisVisszatöltéseToolStripMenuItem.Name = "AdatbázisVisszatöltéseToolStripMenuItem"
        Me.AdatbázisVisszatöltéseToolStripMenuItem.Text = "Adatbázis visszatöltése"
        Me.AdatbázisSzervizToolStripMenuItem.Name = "AdatbázisSzervizToolStripMenuItem"
        Me.AdatbázisSzervizToolStripMenuItem.Text = "Adatbázis szerviz"
        Me.FelhőbeMentésBeállításaToolStripMenuItem.Name = "FelhőbeMentésBeállításaToolStripMenuItem"
        Me.FelhőbeMentésBeállításaToolStripMenuItem.Text = "Felhőbe mentés beállítása"
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ImportálásToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZaldaVikSzámlázóÉsHázipénztárProgrambólToolStripMenuItem, Me.ZaldaVikIRATDokumentumkezelőProgrambólToolStripMenuItem})
        Me.ImportálásToolStripMenuItem.Name = "ImportálásToolStripMenuItem"
        Me.ImportálásToolStripMenuItem.Text = "Importálás"
        Me.ZaldaVikSzámlázóÉsHázipénztárProgrambólToolStripMenuItem.Name = "ZaldaVikSzámlázóÉsHázipénztárProgrambólToolStripMenuItem"
        Me.ZaldaVikSzámlázóÉsHázipénztárProgrambólToolStripMenuItem.Text = "ZaldaVik Számlázó és Házipénztár programból"
        Me.ZaldaVikIRATDokumentumkezelőProgrambólToolStripMenuItem.Name = "ZaldaVikIRATDokumentumkezelőProgrambólToolStripMenuItem"
        Me.ZaldaVikIRATDokumentumkezelőProgrambólToolStripMenuItem.Text = "ZaldaVik IRAT dokumentumkezelő programból"
        Me.AdatátadásKettősKönyvitelreToolStripMenuItem.Name = "AdatátadásKettősKönyvitelreToolStripMenuItem"
        Me.AdatátadásKettősKönyvitelreToolStripMenuItem.Text = "Adatátadás kettős könyvvitelre"
        Me.AdatátadásNAVNyomtatványkitöltőhözToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PTGSZLAAToolStripMenuItem, Me.PTGSZLAHToolStripMenuItem, Me.ToolStripMenuItem24, Me.OnlineSzámlarendszerBejelentkezésiAdataiToolStripMenuItem})
        Me.AdatátadásNAVNyomtatványkitöltőhözToolStripMenuItem.Name = "AdatátadásNAVNyomtatványkitöltőhözToolStripMenuItem"
        Me.AdatátadásNAVNyomtatványkitöltőhözToolStripMenuItem.Text = "Adatátadás NAV nyomtatványkitöltőhöz"
        Me.PTGSZLAAToolStripMenuItem.Name = "PTGSZLAAToolStripMenuItem"
        Me.PTGSZLAAToolStripMenuItem.Text = "PTGSZLAA"
        Me.PTGSZLAHToolStripMenuItem.Name = "PTGSZLAHToolStripMenuItem"
        Me.PTGSZLAHToolStripMenuItem.Text = "PTGSZLAH"
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.OnlineSzámlarendszerBejelentkezésiAdataiToolStripMenuItem.Name = "OnlineSzámlarendszerBejelentkezésiAdataiToolStripMenuItem"
        Me.OnlineSzámlarendszerBejelentkezésiAdataiToolStripMenuItem.Text = "Online számlarendszer bejelentkezési adatai"
        Me.AdóhatóságiEllenőrzésiAdatszolgáltatásToolStripMenuItem.Name = "AdóhatóságiEllenőrzésiAdatszolgáltatásToolStripMenuItem"
        Me.AdóhatóságiEllenőrzésiAdatszolgáltatásToolStripMenuItem.Text = "Adóhatósági ellenőrzési adatszolgáltatás"
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        Me.SzükségesModulokBeÉsKikapcsolásaToolStripMenuItem.Name = "SzükségesModulokBeÉsKikapcsolásaToolStripMenuItem"
        Me.SzükségesModulokBeÉsKikapcsolásaToolStripMenuItem.Text = "Szükséges modulok be- és kikapcsolása"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.KilépésToolStripMenuItem.Name = "KilépésToolStripMenuItem"
        Me.KilépésToolStripMenuItem.Text = "Kilépés"
        Me.KilépésToolStripMenuItem.Enabled = False
        Me.TörzsadatokToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÜgyfelekToolStripMenuItem, Me.ÜgyfélCsoportokToolStripMenuItem, Me.ÜgyfélSzerződésekToolStripMenuItem, Me.ToolStripMenuItem58, Me.ÜgyfélEgyediÁrakToolStripMenuItem, Me.ÜgyfélKedvezményekTételÉsSzolgáltatásCsoportokraToolStripMenuItem, Me.AkciósÁrakToolStripMenuItem, Me.ToolStripMenuItem1, Me.TételekÉsSzolgáltatásokToolStripMenuItem, Me.TételÉsSzolgáltatásCsoportokToolStripMenuItem, Me.GyártmányToolStripMenuItem, Me.ÖsszeállításiListákToolStripMenuItem, Me.ÁrkategóriákToolStripMenuItem, Me.RögzítettÁrfolyamokÁrszámoláshozToolStripMenuItem, Me.KörnyezetvédelmiTermékdíjToolStripMenuItem, Me.ToolStripMenuItem2, Me.MennyiségiEgységekToolStripMenuItem, Me.PénznemekÉsBankszámlákToolStripMenuItem, Me.FizetésiMódokToolStripMenuItem, Me.ÁFAKulcsokToolStripMenuItem, Me.OrszágListaToolStripMenuItem, Me.TelepülésJegyzékToolStripMenuItem, Me.ToolStripMenuItem3, Me.BizonylatTömbökToolStripMenuItem, Me.BizonylatTömbökEngedélyeiToolStripMenuItem, Me.BizonylatzáróSzövegekToolStripMenuItem, Me.BzonylatkísárőSzövegekEmailbenToolStripMenuItem, Me.ToolStripMenuItem5, Me.HázipénztárAlapadatokToolStripMenuItem, Me.ToolStripMenuItem29, Me.RaktárakToolStripMenuItem, Me.RaktárakEngedélyeiToolStripMenuItem, Me.RaktárPolchelyekToolStripMenuItem, Me.RaktárKészletKorrekcióOkokToolStripMenuItem, Me.SzállításiParaméterekToolStripMenuItem, Me.ToolStripMenuItem30, Me.SzervizToolStripMenuItem1, Me.ADR_torzsadatok, Me.DokumentumKezelésToolStripMenuItem, Me.DokumentumKitöltőSablonokToolStripMenuItem, Me.ToolStripMenuItem34, Me.FelhasználókÉsEngedélyekToolStripMenuItem})
        Me.TörzsadatokToolStripMenuItem.Name = "TörzsadatokToolStripMenuItem"
        Me.TörzsadatokToolStripMenuItem.Text = "Törzsadatok"
        Me.ÜgyfelekToolStripMenuItem.Name = "ÜgyfelekToolStripMenuItem"
        Me.ÜgyfelekToolStripMenuItem.Text = "Ügyfelek"
        Me.ÜgyfélCsoportokToolStripMenuItem.Name = "ÜgyfélCsoportokToolStripMenuItem"
        Me.ÜgyfélCsoportokToolStripMenuItem.Text = "Ügyfél csoportok"
        Me.ÜgyfélSzerződésekToolStripMenuItem.Name = "ÜgyfélSzerződésekToolStripMenuItem"
        Me.ÜgyfélSzerződésekToolStripMenuItem.Text = "Ügyfél szerződések"
        Me.ToolStripMenuItem58.Name = "ToolStripMenuItem58"
        Me.ÜgyfélEgyediÁrakToolStripMenuItem.Name = "ÜgyfélEgyediÁrakToolStripMenuItem"
        Me.ÜgyfélEgyediÁrakToolStripMenuItem.Text = "Ügyfél egyedi árak"
        Me.ÜgyfélKedvezményekTételÉsSzolgáltatásCsoportokraToolStripMenuItem.Name = "ÜgyfélKedvezményekTételÉsSzolgáltatásCsoportokraToolStripMenuItem"
        Me.ÜgyfélKedvezményekTételÉsSzolgáltatásCsoportokraToolStripMenuItem.Text = "Ügyfél kedvezmények tétel és szolgáltatás csoportokra"
        Me.AkciósÁrakToolStripMenuItem.Name = "AkciósÁrakToolStripMenuItem"
        Me.AkciósÁrakToolStripMenuItem.Text = "Akciós árak"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.TételekÉsSzolgáltatásokToolStripMenuItem.Name = "TételekÉsSzolgáltatásokToolStripMenuItem"
        Me.TételekÉsSzolgáltatásokToolStripMenuItem.Text = "Tételek és szolgáltatások"
        Me.TételÉsSzolgáltatásCsoportokToolStripMenuItem.Name = "TételÉsSzolgáltatásCsoportokToolStripMenuItem"
        Me.TételÉsSzolgáltatásCsoportokToolStripMenuItem.Text = "Tétel és szolgáltatás csoportok"
        Me.GyártmányToolStripMenuItem.Name = "GyártmányToolStripMenuItem"
        Me.GyártmányToolStripMenuItem.Text = "Gyártmány"
        Me.ÖsszeállításiListákToolStripMenuItem.Name = "ÖsszeállításiListákToolStripMenuItem"
        Me.ÖsszeállításiListákToolStripMenuItem.Text = "Összeállítási listák"
        Me.ÁrkategóriákToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÁrkategóriaElnevezésekToolStripMenuItem, Me.TételekÁrkategóriaÁraiToolStripMenuItem, Me.ToolStripMenuItem22, Me.ÁrkategóriaÉsTételcsoportÁrrésToolStripMenuItem})
        Me.ÁrkategóriákToolStripMenuItem.Name = "ÁrkategóriákToolStripMenuItem"
        Me.ÁrkategóriákToolStripMenuItem.Text = "Árkategóriák"
        Me.ÁrkategóriaElnevezésekToolStripMenuItem.Name = "ÁrkategóriaElnevezésekToolStripMenuItem"
        Me.ÁrkategóriaElnevezésekToolStripMenuItem.Text = "Árkategória elnevezések"
        Me.TételekÁrkategóriaÁraiToolStripMenuItem.Name = "TételekÁrkategóriaÁraiToolStripMenuItem"
        Me.TételekÁrkategóriaÁraiToolStripMenuItem.Text = "Tételek árkategória árai"
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ÁrkategóriaÉsTételcsoportÁrrésToolStripMenuItem.Name = "ÁrkategóriaÉsTételcsoportÁrrésToolStripMenuItem"
        Me.ÁrkategóriaÉsTételcsoportÁrrésToolStripMenuItem.Text = "Árkategória és tételcsoport árrés"
        Me.RögzítettÁrfolyamokÁrszámoláshozToolStripMenuItem.Name = "RögzítettÁrfolyamokÁrszámoláshozToolStripMenuItem"
        Me.RögzítettÁrfolyamokÁrszámoláshozToolStripMenuItem.Text = "Rögzített árfolyamok árszámoláshoz"
        Me.KörnyezetvédelmiTermékdíjToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DíjtételekToolStripMenuItem})
        Me.KörnyezetvédelmiTermékdíjToolStripMenuItem.Name = "KörnyezetvédelmiTermékdíjToolStripMenuItem"
        Me.KörnyezetvédelmiTermékdíjToolStripMenuItem.Text = "Környezetvédelmi termékdíj"
        Me.DíjtételekToolStripMenuItem.Name = "DíjtételekToolStripMenuItem"
        Me.DíjtételekToolStripMenuItem.Text = "Díjtételek"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.MennyiségiEgységekToolStripMenuItem.Name = "MennyiségiEgységekToolStripMenuItem"
        Me.MennyiségiEgységekToolStripMenuItem.Text = "Mennyiségi egységek"
        Me.PénznemekÉsBankszámlákToolStripMenuItem.Name = "PénznemekÉsBankszámlákToolStripMenuItem"
        Me.PénznemekÉsBankszámlákToolStripMenuItem.Text = "Pénznemek és bankszámlák"
        Me.FizetésiMódokToolStripMenuItem.Name = "FizetésiMódokToolStripMenuItem"
        Me.FizetésiMódokToolStripMenuItem.Text = "Fizetési módok"
        Me.ÁFAKulcsokToolStripMenuItem.Name = "ÁFAKulcsokToolStripMenuItem"
        Me.ÁFAKulcsokToolStripMenuItem.Text = "ÁFA kulcsok"
        Me.OrszágListaToolStripMenuItem.Name = "OrszágListaToolStripMenuItem"
        Me.OrszágListaToolStripMenuItem.Text = "Országlista"
        Me.TelepülésJegyzékToolStripMenuItem.Name = "TelepülésJegyzékToolStripMenuItem"
        Me.TelepülésJegyzékToolStripMenuItem.Text = "Településjegyzék"
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.BizonylatTömbökToolStripMenuItem.Name = "BizonylatTömbökToolStripMenuItem"
        Me.BizonylatTömbökToolStripMenuItem.Text = "Bizonylat tömbök"
        Me.BizonylatTömbökEngedélyeiToolStripMenuItem.Name = "BizonylatTömbökEngedélyeiToolStripMenuItem"
        Me.BizonylatTömbökEngedélyeiToolStripMenuItem.Text = "Bizonylat tömbök engedélyei"
        Me.BizonylatzáróSzövegekToolStripMenuItem.Name = "BizonylatzáróSzövegekToolStripMenuItem"
        Me.BizonylatzáróSzövegekToolStripMenuItem.Text = "Bizonylatzáró szövegek"
        Me.BzonylatkísárőSzövegekEmailbenToolStripMenuItem.Name = "BzonylatkísárőSzövegekEmailbenToolStripMenuItem"
        Me.BzonylatkísárőSzövegekEmailbenToolStripMenuItem.Text = "Bizonylatkísérő szövegek emailben"
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.HázipénztárAlapadatokToolStripMenuItem.Name = "HázipénztárAlapadatokToolStripMenuItem"
        Me.HázipénztárAlapadatokToolStripMenuItem.Text = "Házipénztár alapadatok"
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.RaktárakToolStripMenuItem.Name = "RaktárakToolStripMenuItem"
        Me.RaktárakToolStripMenuItem.Text = "Raktárak"
        Me.RaktárakEngedélyeiToolStripMenuItem.Name = "RaktárakEngedélyeiToolStripMenuItem"
        Me.RaktárakEngedélyeiToolStripMenuItem.Text = "Raktárak engedélyei"
        Me.RaktárPolchelyekToolStripMenuItem.Name = "RaktárPolchelyekToolStripMenuItem"
        Me.RaktárPolchelyekToolStripMenuItem.Text = "Raktár polchelyek"
        Me.RaktárKészletKorrekcióOkokToolStripMenuItem.Name = "RaktárKészletKorrekcióOkokToolStripMenuItem"
        Me.RaktárKészletKorrekcióOkokToolStripMenuItem.Text = "Raktár készlet korrekció okok"
        Me.SzállításiParaméterekToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GépkocsiToolStripMenuItem})
        Me.SzállításiParaméterekToolStripMenuItem.Name = "SzállításiParaméterekToolStripMenuItem"
        Me.SzállításiParaméterekToolStripMenuItem.Text = "Szállítási paraméterek"
        Me.GépkocsiToolStripMenuItem.Name = "GépkocsiToolStripMenuItem"
        Me.GépkocsiToolStripMenuItem.Text = "Gépkocsi"
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.SzervizToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HibaBejelentésiMódokToolStripMenuItem, Me.SzervizStátuszokToolStripMenuItem, Me.SzervizfeladatokToolStripMenuItem, Me.HibajegyCsoportokToolStripMenuItem, Me.MunkalapraKötelezőTételekToolStripMenuItem, Me.SegítőkMunkalaphozToolStripMenuItem, Me.TöbbSzervizKezeléseToolStripMenuItem, Me.ToolStripMenuItem43, Me.GépjárműTörzsToolStripMenuItem, Me.mnu_GepjarmuKategoriak})
        Me.SzervizToolStripMenuItem1.Name = "SzervizToolStripMenuItem1"
        Me.SzervizToolStripMenuItem1.Text = "Szerviz"
        Me.HibaBejelentésiMódokToolStripMenuItem.Name = "HibaBejelentésiMódokToolStripMenuItem"
        Me.HibaBejelentésiMódokToolStripMenuItem.Text = "Hiba bejelentési módok"
        Me.SzervizStátuszokToolStripMenuItem.Name = "SzervizStátuszokToolStripMenuItem"
        Me.SzervizStátuszokToolStripMenuItem.Text = "Szerviz státuszok"
        Me.SzervizfeladatokToolStripMenuItem.Name = "SzervizfeladatokToolStripMenuItem"
        Me.SzervizfeladatokToolStripMenuItem.Text = "Szervizfeladatok"
        Me.HibajegyCsoportokToolStripMenuItem.Name = "HibajegyCsoportokToolStripMenuItem"
        Me.HibajegyCsoportokToolStripMenuItem.Text = "Hibajegy csoportok"
        Me.MunkalapraKötelezőTételekToolStripMenuItem.Name = "MunkalapraKötelezőTételekToolStripMenuItem"
        Me.MunkalapraKötelezőTételekToolStripMenuItem.Text = "Munkalapra kötelező tételek"
        Me.SegítőkMunkalaphozToolStripMenuItem.Name = "SegítőkMunkalaphozToolStripMenuItem"
        Me.SegítőkMunkalaphozToolStripMenuItem.Text = "Segítők munkalaphoz"
        Me.TöbbSzervizKezeléseToolStripMenuItem.Name = "TöbbSzervizKezeléseToolStripMenuItem"
        Me.TöbbSzervizKezeléseToolStripMenuItem.Text = "Több szerviz kezelése"
        Me.ToolStripMenuItem43.Name = "ToolStripMenuItem43"
        Me.GépjárműTörzsToolStripMenuItem.Name = "GépjárműTörzsToolStripMenuItem"
        Me.GépjárműTörzsToolStripMenuItem.Text = "Gépjármű törzs"
        Me.mnu_GepjarmuKategoriak.Name = "mnu_GepjarmuKategoriak"
        Me.mnu_GepjarmuKategoriak.Text = "Gépjármű kategóriák"
        Me.ADR_torzsadatok.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UNSzerintiOsztályokToolStripMenuItem, Me.UNSzámokToolStripMenuItem, Me.SzállításiKategóriákToolStripMenuItem, Me.ToolStripMenuItem45, Me.ADRFufarokmányraNyomtatandóSzövegToolStripMenuItem})
        Me.ADR_torzsadatok.Name = "ADR_torzsadatok"
        Me.ADR_torzsadatok.Text = "ADR törzsadatok"
        Me.UNSzerintiOsztályokToolStripMenuItem.Name = "UNSzerintiOsztályokToolStripMenuItem"
        Me.UNSzerintiOsztályokToolStripMenuItem.Text = "UN szerinti osztályok"
        Me.UNSzámokToolStripMenuItem.Name = "UNSzámokToolStripMenuItem"
        Me.UNSzámokToolStripMenuItem.Text = "UN számok"
        Me.SzállításiKategóriákToolStripMenuItem.Name = "SzállításiKategóriákToolStripMenuItem"
        Me.SzállításiKategóriákToolStripMenuItem.Text = "Szállítási kategóriák"
        Me.ToolStripMenuItem45.Name = "ToolStripMenuItem45"
        Me.ADRFufarokmányraNyomtatandóSzövegToolStripMenuItem.Name = "ADRFufarokmányraNyomtatandóSzövegToolStripMenuItem"
        Me.ADRFufarokmányraNyomtatandóSzövegToolStripMenuItem.Text = "Fuvarokmányra nyomtatandó szöveg"
        Me.DokumentumKezelésToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IktatókönyvekToolStripMenuItem, Me.IktatókönyvekEngedélyeiToolStripMenuItem, Me.IktatókönyvTárgyakToolStripMenuItem, Me.ToolStripMenuItem21, Me.DokumentumFormátumokToolStripMenuItem, Me.DokumentumElhelyezéselToolStripMenuItem})
        Me.DokumentumKezelésToolStripMenuItem.Name = "DokumentumKezelésToolStripMenuItem"
        Me.DokumentumKezelésToolStripMenuItem.Text = "Dokumentum kezelés"
        Me.IktatókönyvekToolStripMenuItem.Name = "IktatókönyvekToolStripMenuItem"
        Me.IktatókönyvekToolStripMenuItem.Text = "Iktatókönyvek"
        Me.IktatókönyvekEngedélyeiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IktathatnakToolStripMenuItem, Me.MegtekinthetikToolStripMenuItem})
        Me.IktatókönyvekEngedélyeiToolStripMenuItem.Name = "IktatókönyvekEngedélyeiToolStripMenuItem"
        Me.IktatókönyvekEngedélyeiToolStripMenuItem.Text = "Iktatókönyvek engedélyei"
        Me.IktathatnakToolStripMenuItem.Name = "IktathatnakToolStripMenuItem"
        Me.IktathatnakToolStripMenuItem.Text = "Iktathatnak"
        Me.MegtekinthetikToolStripMenuItem.Name = "MegtekinthetikToolStripMenuItem"
        Me.MegtekinthetikToolStripMenuItem.Text = "Megtekinthetik"
        Me.IktatókönyvTárgyakToolStripMenuItem.Name = "IktatókönyvTárgyakToolStripMenuItem"
        Me.IktatókönyvTárgyakToolStripMenuItem.Text = "Iktatókönyv tárgyak"
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.DokumentumFormátumokToolStripMenuItem.Name = "DokumentumFormátumokToolStripMenuItem"
        Me.DokumentumFormátumokToolStripMenuItem.Text = "Dokumentum formátumok"
        Me.DokumentumElhelyezéselToolStripMenuItem.Name = "DokumentumElhelyezéselToolStripMenuItem"
        Me.DokumentumElhelyezéselToolStripMenuItem.Text = "Dokumentum elhelyezések"
        Me.DokumentumKitöltőSablonokToolStripMenuItem.Name = "DokumentumKitöltőSablonokToolStripMenuItem"
        Me.DokumentumKitöltőSablonokToolStripMenuItem.Text = "Dokumentum kitöltő sablonok"
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.FelhasználókÉsEngedélyekToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FelhasználóiCsoportokToolStripMenuItem, Me.FelhasználókToolStripMenuItem, Me.ToolStripMenuItem4, Me.EngedélyekToolStripMenuItem})
        Me.FelhasználókÉsEngedélyekToolStripMenuItem.Name = "FelhasználókÉsEngedélyekToolStripMenuItem"
        Me.FelhasználókÉsEngedélyekToolStripMenuItem.Text = "Felhasználók és engedélyek"
        Me.FelhasználóiCsoportokToolStripMenuItem.Name = "FelhasználóiCsoportokToolStripMenuItem"
        Me.FelhasználóiCsoportokToolStripMenuItem.Text = "Felhasználói csoportok"
        Me.FelhasználókToolStripMenuItem.Name = "FelhasználókToolStripMenuItem"
        Me.FelhasználókToolStripMenuItem.Text = "Felhasználók"
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.EngedélyekToolStripMenuItem.Name = "EngedélyekToolStripMenuItem"
        Me.EngedélyekToolStripMenuItem.Text = "Engedélyek"
        Me.SzámlázásToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÚjSzámlaKészítéseToolStripMenuItem, Me.ÚjDíjbekérőKészítéseToolStripMenuItem, Me.ÚjSzállítólevélToolStripMenuItem, Me.ÚjÁrajánlatToolStripMenuItem, Me.ÚjBejövőRendelésToolStripMenuItem, Me.ÚjKimenőRendelésKészítéseToolStripMenuItem, Me.ToolStripMenuItem7, Me.BizonylatMűveletekToolStripMenuItem, Me.ÁrajánlatokMegtekintéseToolStripMenuItem, Me.DíjbekérőkMegtekintéseToolStripMenuItem, Me.SzállítólevelekMegtekintéseToolStripMenuItem, Me.BejövőRendelésekMegtekintéseToolStripMenuItem, Me.KimenőRendelésekMegtekitéseToolStripMenuItem, Me.SzámlákMegtekintéseToolStripMenuItem, Me.GyorsBizonylatKeresőToolStripMenuItem, Me.BuzonylatLáncokToolStripMenuItem, Me.ToolStripMenuItem25, Me.ÁrfolyamLekérdezésToolStripMenuItem, Me.EUAdószámEllenőrzéseToolStripMenuItem, Me.ToolStripMenuItem8, Me.SzámlázásWebáruházbólToolStripMenuItem, Me.RendelésekLetöltéseWebáruházbólToolStripMenuItem, Me.zennotor_WebáruházKészletSzinkronToolStripMenuItem, Me.RendelésekFelolvasásaMDToolStripMenuItem, Me.RendelésBeolvasásaRalleTiaToolStripMenuItem, Me.RendelésBeolvasásaRekordNyílásZáróToolStripMenuItem, Me.ToolStripMenuItem10, Me.BizonylatokKészítéseFájlbólToolStripMenuItem, Me.EDIRendelésekBeolvasásaToolStripMenuItem, Me.GaldevikEDIInterfaceBeállításaiToolStripMenuItem, Me.MBEDIKapcsolatToolStripMenuItem, Me.ToolStripMenuItem33, Me.BankiBefizetésekToolStripMenuItem, Me.CsoportosSzámlázásToolStripMenuItem, Me.ToolStripMenuItem55, Me.AdatfeladásFutárszolgálatFeléToolStripMenuItem, Me.FutárszolgáladFeladásiNaplóToolStripMenuItem, Me.CsomagolásToolStripMenuItem})
        Me.SzámlázásToolStripMenuItem.Name = "SzámlázásToolStripMenuItem"
        Me.SzámlázásToolStripMenuItem.Text = "Számlázás"
        Me.ÚjSzámlaKészítéseToolStripMenuItem.Name = "ÚjSzámlaKészítéseToolStripMenuItem"
        Me.ÚjSzámlaKészítéseToolStripMenuItem.Text = "Új számla készítése"
        Me.ÚjDíjbekérőKészítéseToolStripMenuItem.Name = "ÚjDíjbekérőKészítéseToolStripMenuItem"
        Me.ÚjDíjbekérőKészítéseToolStripMenuItem.Text = "Új díjbekérő készítése"
        Me.ÚjSzállítólevélToolStripMenuItem.Name = "ÚjSzállítólevélToolStripMenuItem"
        Me.ÚjSzállítólevélToolStripMenuItem.Text = "Új szállítólevél"
        Me.ÚjÁrajánlatToolStripMenuItem.Name = "ÚjÁrajánlatToolStripMenuItem"
        Me.ÚjÁrajánlatToolStripMenuItem.Text = "Új árajánlat"
        Me.ÚjBejövőRendelésToolStripMenuItem.Name = "ÚjBejövőRendelésToolStripMenuItem"
        Me.ÚjBejövőRendelésToolStripMenuItem.Text = "Új bejövő rendelés"
        Me.ÚjKimenőRendelésKészítéseToolStripMenuItem.Name = "ÚjKimenőRendelésKészítéseToolStripMenuItem"
        Me.ÚjKimenőRendelésKészítéseToolStripMenuItem.Text = "Új kimenő rendelés készítése"
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.BizonylatMűveletekToolStripMenuItem.Name = "BizonylatMűveletekToolStripMenuItem"
        Me.BizonylatMűveletekToolStripMenuItem.Text = "Bizonylat műveletek"
        Me.ÁrajánlatokMegtekintéseToolStripMenuItem.Name = "ÁrajánlatokMegtekintéseToolStripMenuItem"
        Me.ÁrajánlatokMegtekintéseToolStripMenuItem.Text = "Árajánlatok megtekintése"
        Me.DíjbekérőkMegtekintéseToolStripMenuItem.Name = "DíjbekérőkMegtekintéseToolStripMenuItem"
        Me.DíjbekérőkMegtekintéseToolStripMenuItem.Text = "Díjbekérők megtekintése"
        Me.SzállítólevelekMegtekintéseToolStripMenuItem.Name = "SzállítólevelekMegtekintéseToolStripMenuItem"
        Me.SzállítólevelekMegtekintéseToolStripMenuItem.Text = "Szállítólevelek megtekintése"
        Me.BejövőRendelésekMegtekintéseToolStripMenuItem.Name = "BejövőRendelésekMegtekintéseToolStripMenuItem"
        Me.BejövőRendelésekMegtekintéseToolStripMenuItem.Text = "Bejövő rendelések megtekintése"
        Me.KimenőRendelésekMegtekitéseToolStripMenuItem.Name = "KimenőRendelésekMegtekitéseToolStripMenuItem"
        Me.KimenőRendelésekMegtekitéseToolStripMenuItem.Text = "Kimenő rendelések megtekintése"
        Me.SzámlákMegtekintéseToolStripMenuItem.Name = "SzámlákMegtekintéseToolStripMenuItem"
        Me.SzámlákMegtekintéseToolStripMenuItem.Text = "Számlák megtekintése"
        Me.GyorsBizonylatKeresőToolStripMenuItem.Name = "GyorsBizonylatKeresőToolStripMenuItem"
        Me.GyorsBizonylatKeresőToolStripMenuItem.Text = "Gyors bizonylatkereső"
        Me.BuzonylatLáncokToolStripMenuItem.Name = "BuzonylatLáncokToolStripMenuItem"
        Me.BuzonylatLáncokToolStripMenuItem.Text = "Bizonylat láncok"
        Me.BuzonylatLáncokToolStripMenuItem.Visible = False
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ÁrfolyamLekérdezésToolStripMenuItem.Name = "ÁrfolyamLekérdezésToolStripMenuItem"
        Me.ÁrfolyamLekérdezésToolStripMenuItem.Text = "Árfolyam lekérdezés"
        Me.EUAdószámEllenőrzéseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÚjVIESellenőrzésToolStripMenuItem, Me.VIESellenőrzésiNaplóToolStripMenuItem})
        Me.EUAdószámEllenőrzéseToolStripMenuItem.Name = "EUAdószámEllenőrzéseToolStripMenuItem"
        Me.EUAdószámEllenőrzéseToolStripMenuItem.Text = "EU adószám ellenőrzése"
        Me.ÚjVIESellenőrzésToolStripMenuItem.Name = "ÚjVIESellenőrzésToolStripMenuItem"
        Me.ÚjVIESellenőrzésToolStripMenuItem.Text = "Új VIES ellenőrzés"
        Me.VIESellenőrzésiNaplóToolStripMenuItem.Name = "VIESellenőrzésiNaplóToolStripMenuItem"
        Me.VIESellenőrzésiNaplóToolStripMenuItem.Text = "VIES ellenőrzési napló"
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.SzámlázásWebáruházbólToolStripMenuItem.Name = "SzámlázásWebáruházbólToolStripMenuItem"
        Me.SzámlázásWebáruházbólToolStripMenuItem.Text = "Számlázás webáruházból"
        Me.RendelésekLetöltéseWebáruházbólToolStripMenuItem.Name = "RendelésekLetöltéseWebáruházbólToolStripMenuItem"
        Me.RendelésekLetöltéseWebáruházbólToolStripMenuItem.Text = "Rendelések letöltése webáruházból"
        Me.zennotor_WebáruházKészletSzinkronToolStripMenuItem.Name = "zennotor_WebáruházKészletSzinkronToolStripMenuItem"
        Me.zennotor_WebáruházKészletSzinkronToolStripMenuItem.Text = "zennotor webáruház készlet szinkron"
        Me.zennotor_WebáruházKészletSzinkronToolStripMenuItem.Visible = False
        Me.RendelésekFelolvasásaMDToolStripMenuItem.Name = "RendelésekFelolvasásaMDToolStripMenuItem"
        Me.RendelésekFelolvasásaMDToolStripMenuItem.Text = "Rendelések felolvasása MD"
        Me.RendelésekFelolvasásaMDToolStripMenuItem.Visible = False
        Me.RendelésBeolvasásaRalleTiaToolStripMenuItem.Name = "RendelésBeolvasásaRalleTiaToolStripMenuItem"
        Me.RendelésBeolvasásaRalleTiaToolStripMenuItem.Text = "Rendelés beolvasása RalleTia"
        Me.RendelésBeolvasásaRalleTiaToolStripMenuItem.Visible = False
        Me.RendelésBeolvasásaRekordNyílásZáróToolStripMenuItem.Name = "RendelésBeolvasásaRekordNyílásZáróToolStripMenuItem"
        Me.RendelésBeolvasásaRekordNyílásZáróToolStripMenuItem.Text = "Rendelés beolvasása Rekord nyílászáró"
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.BizonylatokKészítéseFájlbólToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmailToolStripMenuItem, Me.FájlToolStripMenuItem1, Me.KönyvtárToolStripMenuItem})
        Me.BizonylatokKészítéseFájlbólToolStripMenuItem.Name = "BizonylatokKészítéseFájlbólToolStripMenuItem"
        Me.BizonylatokKészítéseFájlbólToolStripMenuItem.Text = "Bizonylatok készítése fájlból"
        Me.EmailToolStripMenuItem.Name = "EmailToolStripMenuItem"
        Me.EmailToolStripMenuItem.Text = "Email"
        Me.FájlToolStripMenuItem1.Name = "FájlToolStripMenuItem1"
        Me.FájlToolStripMenuItem1.Text = "Fájl"
        Me.KönyvtárToolStripMenuItem.Name = "KönyvtárToolStripMenuItem"
        Me.KönyvtárToolStripMenuItem.Text = "Könyvtár"
        Me.EDIRendelésekBeolvasásaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EDIRendelésekÉlesForrásbólToolStripMenuItem, Me.ToolStripMenuItem56, Me.EDIRendelésekFájlbólToolStripMenuItem})
        Me.EDIRendelésekBeolvasásaToolStripMenuItem.Name = "EDIRendelésekBeolvasásaToolStripMenuItem"
        Me.EDIRendelésekBeolvasásaToolStripMenuItem.Text = "EDI rendelések beolvasása"
        Me.EDIRendelésekÉlesForrásbólToolStripMenuItem.Name = "EDIRendelésekÉlesForrásbólToolStripMenuItem"
        Me.EDIRendelésekÉlesForrásbólToolStripMenuItem.Text = "EDI rendelések éles forrásból"
        Me.ToolStripMenuItem56.Name = "ToolStripMenuItem56"
        Me.EDIRendelésekFájlbólToolStripMenuItem.Name = "EDIRendelésekFájlbólToolStripMenuItem"
        Me.EDIRendelésekFájlbólToolStripMenuItem.Text = "EDI rendelések fájlból"
        Me.GaldevikEDIInterfaceBeállításaiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GaldevikEDIÜzenetkezelésBeállításaToolStripMenuItem, Me.GaldevikEDIÜzenetekOlvasásaToolStripMenuItem, Me.ToolStripMenuItem32, Me.INVRPTKüldéskészletToolStripMenuItem, Me.SLSRPTKüldésToolStripMenuItem})
        Me.GaldevikEDIInterfaceBeállításaiToolStripMenuItem.Name = "GaldevikEDIInterfaceBeállításaiToolStripMenuItem"
        Me.GaldevikEDIInterfaceBeállításaiToolStripMenuItem.Text = "Galdevik EDI interface beállításai"
        Me.GaldevikEDIInterfaceBeállításaiToolStripMenuItem.Visible = False
        Me.GaldevikEDIÜzenetkezelésBeállításaToolStripMenuItem.Name = "GaldevikEDIÜzenetkezelésBeállításaToolStripMenuItem"
        Me.GaldevikEDIÜzenetkezelésBeállításaToolStripMenuItem.Text = "Galdevik EDI üzenetkezelés beállítása"
        Me.GaldevikEDIÜzenetekOlvasásaToolStripMenuItem.Name = "GaldevikEDIÜzenetekOlvasásaToolStripMenuItem"
        Me.GaldevikEDIÜzenetekOlvasásaToolStripMenuItem.Text = "Galdevik EDI üzenetek olvasása"
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.INVRPTKüldéskészletToolStripMenuItem.Name = "INVRPTKüldéskészletToolStripMenuItem"
        Me.INVRPTKüldéskészletToolStripMenuItem.Text = "INVRPT küldés (készlet)"
        Me.SLSRPTKüldésToolStripMenuItem.Name = "SLSRPTKüldésToolStripMenuItem"
        Me.SLSRPTKüldésToolStripMenuItem.Text = "SLSRPT küldés"
        Me.MBEDIKapcsolatToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KüldésToolStripMenuItem, Me.ÁrlistaBeolvasásToolStripMenuItem, Me.ToolStripMenuItem52, Me.ÁrlistaXMLbőlCSVKonverterToolStripMenuItem})
        Me.MBEDIKapcsolatToolStripMenuItem.Name = "MBEDIKapcsolatToolStripMenuItem"
        Me.MBEDIKapcsolatToolStripMenuItem.Text = "MB EDI kapcsolat"
        Me.MBEDIKapcsolatToolStripMenuItem.Visible = False
        Me.KüldésToolStripMenuItem.Name = "KüldésToolStripMenuItem"
        Me.KüldésToolStripMenuItem.Text = "Küldés"
        Me.ÁrlistaBeolvasásToolStripMenuItem.Name = "ÁrlistaBeolvasásToolStripMenuItem"
        Me.ÁrlistaBeolvasásToolStripMenuItem.Text = "Árlista beolvasás"
        Me.ToolStripMenuItem52.Name = "ToolStripMenuItem52"
        Me.ÁrlistaXMLbőlCSVKonverterToolStripMenuItem.Name = "ÁrlistaXMLbőlCSVKonverterToolStripMenuItem"
        Me.ÁrlistaXMLbőlCSVKonverterToolStripMenuItem.Text = "Árlista XML-ből CSV konverter"
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        Me.BankiBefizetésekToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BankiBefizetésekBeolvasásaFájlbólToolStripMenuItem, Me.BankiBefizetésekNaplóToolStripMenuItem, Me.ToolStripMenuItem40, Me.BeállításokToolStripMenuItem1})
        Me.BankiBefizetésekToolStripMenuItem.Name = "BankiBefizetésekToolStripMenuItem"
        Me.BankiBefizetésekToolStripMenuItem.Text = "Banki befizetések"
        Me.BankiBefizetésekToolStripMenuItem.Visible = False
        Me.BankiBefizetésekBeolvasásaFájlbólToolStripMenuItem.Name = "BankiBefizetésekBeolvasásaFájlbólToolStripMenuItem"
        Me.BankiBefizetésekBeolvasásaFájlbólToolStripMenuItem.Text = "Banki befizetések beolvasása fájlból"
        Me.BankiBefizetésekNaplóToolStripMenuItem.Name = "BankiBefizetésekNaplóToolStripMenuItem"
        Me.BankiBefizetésekNaplóToolStripMenuItem.Text = "Banki befizetések napló"
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        Me.BeállításokToolStripMenuItem1.Name = "BeállításokToolStripMenuItem1"
        Me.BeállításokToolStripMenuItem1.Text = "Beállítások"
        Me.CsoportosSzámlázásToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÜgyfélCsoportSzámlázáshozToolStripMenuItem, Me.VáltozóTételekToolStripMenuItem, Me.ToolStripMenuItem54, Me.CsoportosSzámlákNyomtatásaToolStripMenuItem})
        Me.CsoportosSzámlázásToolStripMenuItem.Name = "CsoportosSzámlázásToolStripMenuItem"
        Me.CsoportosSzámlázásToolStripMenuItem.Text = "Csoportos számlázás"
        Me.ÜgyfélCsoportSzámlázáshozToolStripMenuItem.Name = "ÜgyfélCsoportSzámlázáshozToolStripMenuItem"
        Me.ÜgyfélCsoportSzámlázáshozToolStripMenuItem.Text = "Ügyfélcsoport számlázáshoz"
        Me.VáltozóTételekToolStripMenuItem.Name = "VáltozóTételekToolStripMenuItem"
        Me.VáltozóTételekToolStripMenuItem.Text = "Változó tételek"
        Me.ToolStripMenuItem54.Name = "ToolStripMenuItem54"
        Me.CsoportosSzámlákNyomtatásaToolStripMenuItem.Name = "CsoportosSzámlákNyomtatásaToolStripMenuItem"
        Me.CsoportosSzámlákNyomtatásaToolStripMenuItem.Text = "Csoportos számlák nyomtatása"
        Me.ToolStripMenuItem55.Name = "ToolStripMenuItem55"
        Me.AdatfeladásFutárszolgálatFeléToolStripMenuItem.Name = "AdatfeladásFutárszolgálatFeléToolStripMenuItem"
        Me.AdatfeladásFutárszolgálatFeléToolStripMenuItem.Text = "Adatfeladás futárszolgálat felé"
        Me.FutárszolgáladFeladásiNaplóToolStripMenuItem.Name = "FutárszolgáladFeladásiNaplóToolStripMenuItem"
        Me.FutárszolgáladFeladásiNaplóToolStripMenuItem.Text = "Futárszolgálat feladási napló"
        Me.CsomagolásToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CsomagÖsszeállításToolStripMenuItem, Me.CsomagolásiAdatokBöngészéseToolStripMenuItem})
        Me.CsomagolásToolStripMenuItem.Name = "CsomagolásToolStripMenuItem"
        Me.CsomagolásToolStripMenuItem.Text = "Csomagolás"
        Me.CsomagÖsszeállításToolStripMenuItem.Name = "CsomagÖsszeállításToolStripMenuItem"
        Me.CsomagÖsszeállításToolStripMenuItem.Text = "Csomag összeállítás"
        Me.CsomagolásiAdatokBöngészéseToolStripMenuItem.Name = "CsomagolásiAdatokBöngészéseToolStripMenuItem"
        Me.CsomagolásiAdatokBöngészéseToolStripMenuItem.Text = "Csomagolási adatok böngészése"
        Me.BejövőSzámlákToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÚjBejövőSzámlaRögzítéseToolStripMenuItem, Me.BejövőSzámlákKezeléseToolStripMenuItem, Me.mnu_BejovoSzamlakVonal, Me.NAVOnlineSzámlaRendszerébőlToolStripMenuItem})
        Me.BejövőSzámlákToolStripMenuItem.Name = "BejövőSzámlákToolStripMenuItem"
        Me.BejövőSzámlákToolStripMenuItem.Text = "Bejövő számlák"
        Me.ÚjBejövőSzámlaRögzítéseToolStripMenuItem.Name = "ÚjBejövőSzámlaRögzítéseToolStripMenuItem"
        Me.ÚjBejövőSzámlaRögzítéseToolStripMenuItem.Text = "Új bejövő számla rögzítése"
        Me.BejövőSzámlákKezeléseToolStripMenuItem.Name = "BejövőSzámlákKezeléseToolStripMenuItem"
        Me.BejövőSzámlákKezeléseToolStripMenuItem.Text = "Bejövő számlák kezelése"
        Me.mnu_BejovoSzamlakVonal.Name = "mnu_BejovoSzamlakVonal"
        Me.NAVOnlineSzámlaRendszerébőlToolStripMenuItem.Name = "NAVOnlineSzámlaRendszerébőlToolStripMenuItem"
        Me.NAVOnlineSzámlaRendszerébőlToolStripMenuItem.Text = "NAV Online Számla rendszeréből"
        Me.mnu_VeteliJegy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÚjVételiJegyRögzítéseToolStripMenuItem, Me.VételiJegyekMegtekintéseToolStripMenuItem, Me.ToolStripMenuItem53, Me.VételiJegyTömbökToolStripMenuItem})
        Me.mnu_VeteliJegy.Name = "mnu_VeteliJegy"
        Me.mnu_VeteliJegy.Text = "Vételi jegy"
        Me.ÚjVételiJegyRögzítéseToolStripMenuItem.Name = "ÚjVételiJegyRögzítéseToolStripMenuItem"
        Me.ÚjVételiJegyRögzítéseToolStripMenuItem.Text = "Új vételi jegy rögzítése"
        Me.VételiJegyekMegtekintéseToolStripMenuItem.Name = "VételiJegyekMegtekintéseToolStripMenuItem"
        Me.VételiJegyekMegtekintéseToolStripMenuItem.Text = "Vételi jegyek megtekintése"
        Me.ToolStripMenuItem53.Name = "ToolStripMenuItem53"
        Me.VételiJegyTömbökToolStripMenuItem.Name = "VételiJegyTömbökToolStripMenuItem"
        Me.VételiJegyTömbökToolStripMenuItem.Text = "Vételi jegy tömbök"
        Me.PénztárToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KiadásiPénztárbizonylatKészítéseToolStripMenuItem, Me.BevételiPénztárbizonylatRögzítéseToolStripMenuItem, Me.ToolStripMenuItem6, Me.BizonylatokMegtekintéseToolStripMenuItem})
        Me.PénztárToolStripMenuItem.Name = "PénztárToolStripMenuItem"
        Me.PénztárToolStripMenuItem.Text = "Pénztár"
        Me.KiadásiPénztárbizonylatKészítéseToolStripMenuItem.Name = "KiadásiPénztárbizonylatKészítéseToolStripMenuItem"
        Me.KiadásiPénztárbizonylatKészítéseToolStripMenuItem.Text = "Kiadási pénztárbizonylat készítése"
        Me.BevételiPénztárbizonylatRögzítéseToolStripMenuItem.Name = "BevételiPénztárbizonylatRögzítéseToolStripMenuItem"
        Me.BevételiPénztárbizonylatRögzítéseToolStripMenuItem.Text = "Bevételi pénztárbizonylat rögzítése"
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.BizonylatokMegtekintéseToolStripMenuItem.Name = "BizonylatokMegtekintéseToolStripMenuItem"
        Me.BizonylatokMegtekintéseToolStripMenuItem.Text = "Bizonylatok megtekintése"
        Me.PénztárgépToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PénztárgépesEladásToolStripMenuItem, Me.NyugtaAlapjánSzámlaNyomtatásaToolStripMenuItem, Me.ToolStripMenuItem59, Me.PénztárgépForgalomLekérdezéseToolStripMenuItem})
        Me.PénztárgépToolStripMenuItem1.Name = "PénztárgépToolStripMenuItem1"
        Me.PénztárgépToolStripMenuItem1.Text = "Pénztárgép"
        Me.PénztárgépesEladásToolStripMenuItem.Name = "PénztárgépesEladásToolStripMenuItem"
        Me.PénztárgépesEladásToolStripMenuItem.Text = "Pénztárgépes eladás"
        Me.NyugtaAlapjánSzámlaNyomtatásaToolStripMenuItem.Name = "NyugtaAlapjánSzámlaNyomtatásaToolStripMenuItem"
        Me.NyugtaAlapjánSzámlaNyomtatásaToolStripMenuItem.Text = "Nyugta alapján számla nyomtatása"
        Me.ToolStripMenuItem59.Name = "ToolStripMenuItem59"
        Me.PénztárgépForgalomLekérdezéseToolStripMenuItem.Name = "PénztárgépForgalomLekérdezéseToolStripMenuItem"
        Me.PénztárgépForgalomLekérdezéseToolStripMenuItem.Text = "Pénztárgép forgalom lekérdezése"
        Me.RaktárToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BevételezésRaktárbaToolStripMenuItem, Me.KészletMegtekintéseToolStripMenuItem, Me.ToolStripMenuItem13, Me.RaktárBizonylatokToolStripMenuItem, Me.LeltárKorrekcióFelrögzítéseToolStripMenuItem, Me.FoglalásokKezeléseToolStripMenuItem, Me.RendelésreFeladottTételekToolStripMenuItem, Me.RaktárRendelésPozíciókToolStripMenuItem, Me.KiadásTúraAlapjánToolStripMenuItem, Me.ToolStripMenuItem14, Me.TetelreOsszesitettMozgasokMenuItem, Me.ÜgyfélreÖsszesítettMozgásokToolStripMenuItem, Me.ToolStripMenuItem60, Me.ADRToolStripMenuItem})
        Me.RaktárToolStripMenuItem.Name = "RaktárToolStripMenuItem"
        Me.RaktárToolStripMenuItem.Text = "Raktár"
        Me.BevételezésRaktárbaToolStripMenuItem.Name = "BevételezésRaktárbaToolStripMenuItem"
        Me.BevételezésRaktárbaToolStripMenuItem.Text = "Bevételezés raktárba"
        Me.KészletMegtekintéseToolStripMenuItem.Name = "KészletMegtekintéseToolStripMenuItem"
        Me.KészletMegtekintéseToolStripMenuItem.Text = "Készlet megtekintése"
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.RaktárBizonylatokToolStripMenuItem.Name = "RaktárBizonylatokToolStripMenuItem"
        Me.RaktárBizonylatokToolStripMenuItem.Text = "Raktár bizonylatok"
        Me.LeltárKorrekcióFelrögzítéseToolStripMenuItem.Name = "LeltárKorrekcióFelrögzítéseToolStripMenuItem"
        Me.LeltárKorrekcióFelrögzítéseToolStripMenuItem.Text = "Leltár korrekció felrögzítése"
        Me.FoglalásokKezeléseToolStripMenuItem.Name = "FoglalásokKezeléseToolStripMenuItem"
        Me.FoglalásokKezeléseToolStripMenuItem.Text = "Foglalások kezelése"
        Me.RendelésreFeladottTételekToolStripMenuItem.Name = "RendelésreFeladottTételekToolStripMenuItem"
        Me.RendelésreFeladottTételekToolStripMenuItem.Text = "Rendelésre feladott tételek"
        Me.RaktárRendelésPozíciókToolStripMenuItem.Name = "RaktárRendelésPozíciókToolStripMenuItem"
        Me.RaktárRendelésPozíciókToolStripMenuItem.Text = "Raktár rendelés pozíciók"
        Me.KiadásTúraAlapjánToolStripMenuItem.Name = "KiadásTúraAlapjánToolStripMenuItem"
        Me.KiadásTúraAlapjánToolStripMenuItem.Text = "Kiadás túra alapján"
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.TetelreOsszesitettMozgasokMenuItem.Name = "TetelreOsszesitettMozgasokMenuItem"
        Me.TetelreOsszesitettMozgasokMenuItem.Text = "Tételre összesített mozgások"
        Me.ÜgyfélreÖsszesítettMozgásokToolStripMenuItem.Name = "ÜgyfélreÖsszesítettMozgásokToolStripMenuItem"
        Me.ÜgyfélreÖsszesítettMozgásokToolStripMenuItem.Text = "Ügyfélre összesített mozgások"
        Me.ToolStripMenuItem60.Name = "ToolStripMenuItem60"
        Me.ADRToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ADRVeszélyesÁrukÖsszesítőToolStripMenuItem, Me.ADRVeszélyesÁrukÖsszesítőkMegtekintéseToolStripMenuItem})
        Me.ADRToolStripMenuItem.Name = "ADRToolStripMenuItem"
        Me.ADRToolStripMenuItem.Text = "ADR"
        Me.ADRVeszélyesÁrukÖsszesítőToolStripMenuItem.Name = "ADRVeszélyesÁrukÖsszesítőToolStripMenuItem"
        Me.ADRVeszélyesÁrukÖsszesítőToolStripMenuItem.Text = "ADR veszélyes áruk összesítő"
        Me.ADRVeszélyesÁrukÖsszesítőkMegtekintéseToolStripMenuItem.Name = "ADRVeszélyesÁrukÖsszesítőkMegtekintéseToolStripMenuItem"
        Me.ADRVeszélyesÁrukÖsszesítőkMegtekintéseToolStripMenuItem.Text = "ADR veszélyes áruk összesítők megtekintése"
        Me.GyártásToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VevőiRendelésekKezeléseToolStripMenuItem, Me.ToolStripMenuItem17, Me.AktuálisAlapanyagIgénToolStripMenuItem, Me.GyártásiUtasításToolStripMenuItem, Me.KészreJelentésToolStripMenuItem, Me.ToolStripMenuItem18, Me.GyártásiNaplóMegtekintéseToolStripMenuItem})
        Me.GyártásToolStripMenuItem.Name = "GyártásToolStripMenuItem"
        Me.GyártásToolStripMenuItem.Text = "Gyártás"
        Me.VevőiRendelésekKezeléseToolStripMenuItem.Name = "VevőiRendelésekKezeléseToolStripMenuItem"
        Me.VevőiRendelésekKezeléseToolStripMenuItem.Text = "Vevői rendelések kezelése"
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.AktuálisAlapanyagIgénToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlapanyagIgényGyártásiTételenkéntToolStripMenuItem, Me.AlapanyagIgényÖsszesítveToolStripMenuItem})
        Me.AktuálisAlapanyagIgénToolStripMenuItem.Name = "AktuálisAlapanyagIgénToolStripMenuItem"
        Me.AktuálisAlapanyagIgénToolStripMenuItem.Text = "Aktuális alapanyag igény"
        Me.AlapanyagIgényGyártásiTételenkéntToolStripMenuItem.Name = "AlapanyagIgényGyártásiTételenkéntToolStripMenuItem"
        Me.AlapanyagIgényGyártásiTételenkéntToolStripMenuItem.Text = "Alapanyag igény gyártási tételenként"
        Me.AlapanyagIgényÖsszesítveToolStripMenuItem.Name = "AlapanyagIgényÖsszesítveToolStripMenuItem"
        Me.AlapanyagIgényÖsszesítveToolStripMenuItem.Text = "Alapanyag igény összesítve"
        Me.GyártásiUtasításToolStripMenuItem.Name = "GyártásiUtasításToolStripMenuItem"
        Me.GyártásiUtasításToolStripMenuItem.Text = "Gyártási utasítás"
        Me.KészreJelentésToolStripMenuItem.Name = "KészreJelentésToolStripMenuItem"
        Me.KészreJelentésToolStripMenuItem.Text = "Készre jelentés"
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.GyártásiNaplóMegtekintéseToolStripMenuItem.Name = "GyártásiNaplóMegtekintéseToolStripMenuItem"
        Me.GyártásiNaplóMegtekintéseToolStripMenuItem.Text = "Gyártási napló megtekintése"
        Me.SzervizToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÚjÜgyféligényRögzítéseToolStripMenuItem, Me.BejelentettHibákToolStripMenuItem, Me.MunkalapKiadásaÉsVisszavételeToolStripMenuItem, Me.ToolStripMenuItem36, Me.SzervizSzámlázásToolStripMenuItem, Me.ToolStripMenuItem26, Me.SablonSzövegekToolStripMenuItem, Me.ToolStripMenuItem61, Me.SzervizAdatokTörléseToolStripMenuItem})
        Me.SzervizToolStripMenuItem.Name = "SzervizToolStripMenuItem"
        Me.SzervizToolStripMenuItem.Text = "Szerviz"
        Me.ÚjÜgyféligényRögzítéseToolStripMenuItem.Name = "ÚjÜgyféligényRögzítéseToolStripMenuItem"
        Me.ÚjÜgyféligényRögzítéseToolStripMenuItem.Text = "Új ügyféligény rögzítése"
        Me.BejelentettHibákToolStripMenuItem.Name = "BejelentettHibákToolStripMenuItem"
        Me.BejelentettHibákToolStripMenuItem.Text = "Bejelentett hibák"
        Me.MunkalapKiadásaÉsVisszavételeToolStripMenuItem.Name = "MunkalapKiadásaÉsVisszavételeToolStripMenuItem"
        Me.MunkalapKiadásaÉsVisszavételeToolStripMenuItem.Text = "Munkalap kiadása és visszavétele"
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        Me.SzervizSzámlázásToolStripMenuItem.Name = "SzervizSzámlázásToolStripMenuItem"
        Me.SzervizSzámlázásToolStripMenuItem.Text = "Szerviz számlázás"
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.SablonSzövegekToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HIbafelvételilapZárószövegeToolStripMenuItem, Me.MunkalapZárószövegeToolStripMenuItem, Me.ElkészültJavításEmailÉrtesítőjeToolStripMenuItem, Me.ToolStripMenuItem39, Me.SMSElkészültJavításSzövegeToolStripMenuItem, Me.SMSBeérkezettRendelésSzövegeToolStripMenuItem})
        Me.SablonSzövegekToolStripMenuItem.Name = "SablonSzövegekToolStripMenuItem"
        Me.SablonSzövegekToolStripMenuItem.Text = "Sablon szövegek"
        Me.HIbafelvételilapZárószövegeToolStripMenuItem.Name = "HIbafelvételilapZárószövegeToolStripMenuItem"
        Me.HIbafelvételilapZárószövegeToolStripMenuItem.Text = "Hibafelvételi lap zárószövege"
        Me.MunkalapZárószövegeToolStripMenuItem.Name = "MunkalapZárószövegeToolStripMenuItem"
        Me.MunkalapZárószövegeToolStripMenuItem.Text = "Munkalap zárószövege"
        Me.ElkészültJavításEmailÉrtesítőjeToolStripMenuItem.Name = "ElkészültJavításEmailÉrtesítőjeToolStripMenuItem"
        Me.ElkészültJavításEmailÉrtesítőjeToolStripMenuItem.Text = "Elkészült javítás email értesítője"
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        Me.SMSElkészültJavításSzövegeToolStripMenuItem.Name = "SMSElkészültJavításSzövegeToolStripMenuItem"
        Me.SMSElkészültJavításSzövegeToolStripMenuItem.Text = "SMS elkészült javítás szövege"
        Me.SMSBeérkezettRendelésSzövegeToolStripMenuItem.Name = "SMSBeérkezettRendelésSzövegeToolStripMenuItem"
        Me.SMSBeérkezettRendelésSzövegeToolStripMenuItem.Text = "SMS beérkezett rendelés szövege"
        Me.ToolStripMenuItem61.Name = "ToolStripMenuItem61"
        Me.SzervizAdatokTörléseToolStripMenuItem.Name = "SzervizAdatokTörléseToolStripMenuItem"
        Me.SzervizAdatokTörléseToolStripMenuItem.Text = "Szerviz adatok törlése"
        Me.IdőpontfoglalásToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IdőpontFoglaláshozKiválaszthatóSzolgáltatásokToolStripMenuItem1, Me.MunkanapokFelviteleToolStripMenuItem1, Me.MunkabeosztásFelviteleToolStripMenuItem1, Me.ToolStripMenuItem35, Me.IdőpontFoglalásÉsLemondásToolStripMenuItem, Me.FoglalásNaplóMegtekintéseToolStripMenuItem})
        Me.IdőpontfoglalásToolStripMenuItem.Name = "IdőpontfoglalásToolStripMenuItem"
        Me.IdőpontfoglalásToolStripMenuItem.Text = "Időpontfoglalás"
        Me.IdőpontFoglaláshozKiválaszthatóSzolgáltatásokToolStripMenuItem1.Name = "IdőpontFoglaláshozKiválaszthatóSzolgáltatásokToolStripMenuItem1"
        Me.IdőpontFoglaláshozKiválaszthatóSzolgáltatásokToolStripMenuItem1.Text = "Időpontfoglaláshoz kiválasztható szolgáltatások"
        Me.MunkanapokFelviteleToolStripMenuItem1.Name = "MunkanapokFelviteleToolStripMenuItem1"
        Me.MunkanapokFelviteleToolStripMenuItem1.Text = "Munkanapok felvitele"
        Me.MunkabeosztásFelviteleToolStripMenuItem1.Name = "MunkabeosztásFelviteleToolStripMenuItem1"
        Me.MunkabeosztásFelviteleToolStripMenuItem1.Text = "Munkabeosztás felvitele"
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        Me.IdőpontFoglalásÉsLemondásToolStripMenuItem.Name = "IdőpontFoglalásÉsLemondásToolStripMenuItem"
        Me.IdőpontFoglalásÉsLemondásToolStripMenuItem.Text = "Időpontfoglalás és lemondás"
        Me.FoglalásNaplóMegtekintéseToolStripMenuItem.Name = "FoglalásNaplóMegtekintéseToolStripMenuItem"
        Me.FoglalásNaplóMegtekintéseToolStripMenuItem.Text = "Foglalás napló megtekintése"
        Me.DokumentumokToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IktatásToolStripMenuItem, Me.KeresésToolStripMenuItem, Me.ToolStripMenuItem38, Me.FájlokTömegesCsatolásaToolStripMenuItem})
        Me.DokumentumokToolStripMenuItem.Name = "DokumentumokToolStripMenuItem"
        Me.DokumentumokToolStripMenuItem.Text = "Dokumentumok"
        Me.IktatásToolStripMenuItem.Name = "IktatásToolStripMenuItem"
        Me.IktatásToolStripMenuItem.Text = "Iktatás"
        Me.KeresésToolStripMenuItem.Name = "KeresésToolStripMenuItem"
        Me.KeresésToolStripMenuItem.Text = "Keresés"
        Me.ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        Me.FájlokTömegesCsatolásaToolStripMenuItem.Name = "FájlokTömegesCsatolásaToolStripMenuItem"
        Me.FájlokTömegesCsatolásaToolStripMenuItem.Text = "Fájlok tömeges csatolása"
        Me.CRMToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÚjEsetToolStripMenuItem, Me.ToolStripMenuItem46, Me.FeladatokToolStripMenuItem, Me.FolyamatbanLévőÜgyekToolStripMenuItem, Me.ToolStripMenuItem47, Me.AktuálisIntézőToolStripMenuItem})
        Me.CRMToolStripMenuItem.Name = "CRMToolStripMenuItem"
        Me.CRMToolStripMenuItem.Text = "CRM"
        Me.ÚjEsetToolStripMenuItem.Name = "ÚjEsetToolStripMenuItem"
        Me.ÚjEsetToolStripMenuItem.Text = "Új eset"
        Me.ToolStripMenuItem46.Name = "ToolStripMenuItem46"
        Me.FeladatokToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FőFolyamatokToolStripMenuItem, Me.AlFolyamatokToolStripMenuItem})
        Me.FeladatokToolStripMenuItem.Name = "FeladatokToolStripMenuItem"
        Me.FeladatokToolStripMenuItem.Text = "Feladatok"
        Me.FőFolyamatokToolStripMenuItem.Name = "FőFolyamatokToolStripMenuItem"
        Me.FőFolyamatokToolStripMenuItem.Text = "Főfolyamatok"
        Me.AlFolyamatokToolStripMenuItem.Name = "AlFolyamatokToolStripMenuItem"
        Me.AlFolyamatokToolStripMenuItem.Text = "Alfolyamatok"
        Me.FolyamatbanLévőÜgyekToolStripMenuItem.Name = "FolyamatbanLévőÜgyekToolStripMenuItem"
        Me.FolyamatbanLévőÜgyekToolStripMenuItem.Text = "Folyamatban lévő ügyek"
        Me.ToolStripMenuItem47.Name = "ToolStripMenuItem47"
        Me.AktuálisIntézőToolStripMenuItem.Name = "AktuálisIntézőToolStripMenuItem"
        Me.AktuálisIntézőToolStripMenuItem.Text = "Aktuális intéző"
        Me.ÜgyfélhívóToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÜgyfélbekérőToolStripMenuItem, Me.ÜgyfélhívóAdatokLekérdezéseToolStripMenuItem, Me.ToolStripMenuItem31, Me.ÜgyfélablakTörzsToolStripMenuItem, Me.SzolgáltatásokToolStripMenuItem, Me.SzolgáltatásKategóriákToolStripMenuItem, Me.ÜgyfélablakésszolgáltatásösszekapcsolásToolStripMenuItem, Me.SzolgáltatásÉsFelhasználóÖsszekapcsolásToolStripMenuItem, Me.ToolStripMenuItem51, Me.ÜgyfélhívóBeállításokToolStripMenuItem})
        Me.ÜgyfélhívóToolStripMenuItem.Name = "ÜgyfélhívóToolStripMenuItem"
        Me.ÜgyfélhívóToolStripMenuItem.Text = "Ügyfélhívó"
        Me.ÜgyfélbekérőToolStripMenuItem.Name = "ÜgyfélbekérőToolStripMenuItem"
        Me.ÜgyfélbekérőToolStripMenuItem.Text = "Ügyfélbekérő"
        Me.ÜgyfélhívóAdatokLekérdezéseToolStripMenuItem.Name = "ÜgyfélhívóAdatokLekérdezéseToolStripMenuItem"
        Me.ÜgyfélhívóAdatokLekérdezéseToolStripMenuItem.Text = "Ügyfélhívó adatok lekérdezése"
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ÜgyfélablakTörzsToolStripMenuItem.Name = "ÜgyfélablakTörzsToolStripMenuItem"
        Me.ÜgyfélablakTörzsToolStripMenuItem.Text = "Ügyfélablak törzs"
        Me.SzolgáltatásokToolStripMenuItem.Name = "SzolgáltatásokToolStripMenuItem"
        Me.SzolgáltatásokToolStripMenuItem.Text = "Szolgáltatások"
        Me.SzolgáltatásKategóriákToolStripMenuItem.Name = "SzolgáltatásKategóriákToolStripMenuItem"
        Me.SzolgáltatásKategóriákToolStripMenuItem.Text = "Szolgáltatás kategóriák"
        Me.ÜgyfélablakésszolgáltatásösszekapcsolásToolStripMenuItem.Name = "ÜgyfélablakésszolgáltatásösszekapcsolásToolStripMenuItem"
        Me.ÜgyfélablakésszolgáltatásösszekapcsolásToolStripMenuItem.Text = "Ügyfélablak és szolgáltatás összekapcsolás"
        Me.SzolgáltatásÉsFelhasználóÖsszekapcsolásToolStripMenuItem.Name = "SzolgáltatásÉsFelhasználóÖsszekapcsolásToolStripMenuItem"
        Me.SzolgáltatásÉsFelhasználóÖsszekapcsolásToolStripMenuItem.Text = "Szolgáltatás és felhasználó összekapcsolás"
        Me.ToolStripMenuItem51.Name = "ToolStripMenuItem51"
        Me.ÜgyfélhívóBeállításokToolStripMenuItem.Name = "ÜgyfélhívóBeállításokToolStripMenuItem"
        Me.ÜgyfélhívóBeállításokToolStripMenuItem.Text = "Ügyfélhívó beállítások"
        Me.TelefonToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HíváskezelőIndításaToolStripMenuItem, Me.HívásnaplóToolStripMenuItem, Me.ToolStripMenuItem42, Me.BeállításToolStripMenuItem})
        Me.TelefonToolStripMenuItem.Name = "TelefonToolStripMenuItem"
        Me.TelefonToolStripMenuItem.Text = "Telefon"
        Me.TelefonToolStripMenuItem.Visible = False
        Me.HíváskezelőIndításaToolStripMenuItem.Name = "HíváskezelőIndításaToolStripMenuItem"
        Me.HíváskezelőIndításaToolStripMenuItem.Text = "Híváskezelő indítása"
        Me.HívásnaplóToolStripMenuItem.Name = "HívásnaplóToolStripMenuItem"
        Me.HívásnaplóToolStripMenuItem.Text = "Hívásnapló"
        Me.ToolStripMenuItem42.Name = "ToolStripMenuItem42"
        Me.BeállításToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VoIPKapcsolatToolStripMenuItem})
        Me.BeállításToolStripMenuItem.Name = "BeállításToolStripMenuItem"
        Me.BeállításToolStripMenuItem.Text = "Beállítás"
        Me.VoIPKapcsolatToolStripMenuItem.Name = "VoIPKapcsolatToolStripMenuItem"
        Me.VoIPKapcsolatToolStripMenuItem.Text = "VoIP kapcsolat"
        Me.WebáruházBeállításokToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WebáruházAlapbeállításokToolStripMenuItem, Me.ToolStripMenuItem27, Me.TartalmakToolStripMenuItem, Me.TartalomtípusokToolStripMenuItem, Me.MenüpontokToolStripMenuItem, Me.WeboldalFelepitesToolStripMenuItem, Me.ToolStripMenuItem28, Me.TételÉsSzolgáltatásStruktúraToolStripMenuItem, Me.KiemeltTermékekToolStripMenuItem, Me.WeoldalFordításaToolStripMenuItem})
        Me.WebáruházBeállításokToolStripMenuItem.Name = "WebáruházBeállításokToolStripMenuItem"
        Me.WebáruházBeállításokToolStripMenuItem.Text = "Webáruház beállítások"
        Me.WebáruházAlapbeállításokToolStripMenuItem.Name = "WebáruházAlapbeállításokToolStripMenuItem"
        Me.WebáruházAlapbeállításokToolStripMenuItem.Text = "Webáruház alapbeállítások"
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.TartalmakToolStripMenuItem.Name = "TartalmakToolStripMenuItem"
        Me.TartalmakToolStripMenuItem.Text = "Tartalmak"
        Me.TartalomtípusokToolStripMenuItem.Name = "TartalomtípusokToolStripMenuItem"
        Me.TartalomtípusokToolStripMenuItem.Text = "Tartalomtípusok"
        Me.MenüpontokToolStripMenuItem.Name = "MenüpontokToolStripMenuItem"
        Me.MenüpontokToolStripMenuItem.Text = "Menüpontok"
        Me.WeboldalFelepitesToolStripMenuItem.Name = "WeboldalFelepitesToolStripMenuItem"
        Me.WeboldalFelepitesToolStripMenuItem.Text = "Weboldal felépítés"
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.TételÉsSzolgáltatásStruktúraToolStripMenuItem.Name = "TételÉsSzolgáltatásStruktúraToolStripMenuItem"
        Me.TételÉsSzolgáltatásStruktúraToolStripMenuItem.Text = "Tétel és szolgáltatás struktúra"
        Me.KiemeltTermékekToolStripMenuItem.Name = "KiemeltTermékekToolStripMenuItem"
        Me.KiemeltTermékekToolStripMenuItem.Text = "Kiemelt termékek"
        Me.WeoldalFordításaToolStripMenuItem.Name = "WeoldalFordításaToolStripMenuItem"
        Me.WeoldalFordításaToolStripMenuItem.Text = "Weboldal fordítása"
        Me.mnu_Lekerdezesek.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÜgyfélKimutatásokToolStripMenuItem, Me.TételKimutatásToolStripMenuItem, Me.PénzforgalmiAdatokToolStripMenuItem, Me.PénztárgépKimutatásokToolStripMenuItem, Me.ToolStripMenuItem19, Me.BizonylatokÖsszevonvaToolStripMenuItem, Me.ÁFAKimutatásToolStripMenuItem, Me.VevőForgalomBizonylatokAlapjánToolStripMenuItem1, Me.TételÉsSzolgáltatásForgalomBizonylatokAlapjánToolStripMenuItem, Me.TételCsoportForgalomBizonylatAlapjánToolStripMenuItem, Me.BevételekÉsKiadásokBizonylatonkéntToolStripMenuItem, Me.LemorzsolódóTételekÉsÜgyfelekToolStripMenuItem1, Me.CSIRiportToolStripMenuItem, Me.ToolStripMenuItem20, Me.KészletértékLekérdezésToolStripMenuItem, Me.EladottÁrukBeszerzésiÉrtékeToolStripMenuItem, Me.ToolStripMenuItem48, Me.Lekerdezes_WebáruházAdatokToolStripMenuItem, Me.ToolStripMenuItem50, Me.SMSKüldésNaplóToolStripMenuItem})
        Me.mnu_Lekerdezesek.Name = "mnu_Lekerdezesek"
        Me.mnu_Lekerdezesek.Text = "Lekérdezések"
        Me.ÜgyfélKimutatásokToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LegjobbÜgyfelekToolStripMenuItem, Me.LeggyakrabbanVásárlóÜgyfelekToolStripMenuItem})
        Me.ÜgyfélKimutatásokToolStripMenuItem.Name = "ÜgyfélKimutatásokToolStripMenuItem"
        Me.ÜgyfélKimutatásokToolStripMenuItem.Text = "Ügyfél kimutatások"
        Me.LegjobbÜgyfelekToolStripMenuItem.Name = "LegjobbÜgyfelekToolStripMenuItem"
        Me.LegjobbÜgyfelekToolStripMenuItem.Text = "Legjobb ügyfelek"
        Me.LeggyakrabbanVásárlóÜgyfelekToolStripMenuItem.Name = "LeggyakrabbanVásárlóÜgyfelekToolStripMenuItem"
        Me.LeggyakrabbanVásárlóÜgyfelekToolStripMenuItem.Text = "Leggyakrabban vásárló ügyfelek"
        Me.TételKimutatásToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LegnagyobbÉrtékbenFogyóTételekToolStripMenuItem, Me.LegtöbbAlkalommalVásároltTételekToolStripMenuItem})
        Me.TételKimutatásToolStripMenuItem.Name = "TételKimutatásToolStripMenuItem"
        Me.TételKimutatásToolStripMenuItem.Text = "Tétel kimutatás"
        Me.LegnagyobbÉrtékbenFogyóTételekToolStripMenuItem.Name = "LegnagyobbÉrtékbenFogyóTételekToolStripMenuItem"
        Me.LegnagyobbÉrtékbenFogyóTételekToolStripMenuItem.Text = "Legnagyobb értékben fogyó tételek"
        Me.LegtöbbAlkalommalVásároltTételekToolStripMenuItem.Name = "LegtöbbAlkalommalVásároltTételekToolStripMenuItem"
        Me.LegtöbbAlkalommalVásároltTételekToolStripMenuItem.Text = "Legtöbb alkalommal vásárolt tételek"
        Me.PénzforgalmiAdatokToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BevételekToolStripMenuItem, Me.KiadásokToolStripMenuItem, Me.ToolStripMenuItem23, Me.BevételÉsKiadásEgyüttToolStripMenuItem})
        Me.PénzforgalmiAdatokToolStripMenuItem.Name = "PénzforgalmiAdatokToolStripMenuItem"
        Me.PénzforgalmiAdatokToolStripMenuItem.Text = "Pénzforgalmi adatok"
        Me.BevételekToolStripMenuItem.Name = "BevételekToolStripMenuItem"
        Me.BevételekToolStripMenuItem.Text = "Bevételek"
        Me.KiadásokToolStripMenuItem.Name = "KiadásokToolStripMenuItem"
        Me.KiadásokToolStripMenuItem.Text = "Kiadások"
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.BevételÉsKiadásEgyüttToolStripMenuItem.Name = "BevételÉsKiadásEgyüttToolStripMenuItem"
        Me.BevételÉsKiadásEgyüttToolStripMenuItem.Text = "Bevétel és kiadás együtt"
        Me.PénztárgépKimutatásokToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NapiBevételToolStripMenuItem, Me.ÁtlagosKosárértékToolStripMenuItem})
        Me.PénztárgépKimutatásokToolStripMenuItem.Name = "PénztárgépKimutatásokToolStripMenuItem"
        Me.PénztárgépKimutatásokToolStripMenuItem.Text = "Pénztárgép kimutatások"
        Me.NapiBevételToolStripMenuItem.Name = "NapiBevételToolStripMenuItem"
        Me.NapiBevételToolStripMenuItem.Text = "Napi bevétel"
        Me.ÁtlagosKosárértékToolStripMenuItem.Name = "ÁtlagosKosárértékToolStripMenuItem"
        Me.ÁtlagosKosárértékToolStripMenuItem.Text = "Átlagos kosárérték"
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.BizonylatokÖsszevonvaToolStripMenuItem.Name = "BizonylatokÖsszevonvaToolStripMenuItem"
        Me.BizonylatokÖsszevonvaToolStripMenuItem.Text = "Bizonylatok összevonva"
        Me.ÁFAKimutatásToolStripMenuItem.Name = "ÁFAKimutatásToolStripMenuItem"
        Me.ÁFAKimutatásToolStripMenuItem.Text = "ÁFA kimutatás"
        Me.VevőForgalomBizonylatokAlapjánToolStripMenuItem1.Name = "VevőForgalomBizonylatokAlapjánToolStripMenuItem1"
        Me.VevőForgalomBizonylatokAlapjánToolStripMenuItem1.Text = "Vevő forgalom bizonylatok alapján"
        Me.TételÉsSzolgáltatásForgalomBizonylatokAlapjánToolStripMenuItem.Name = "TételÉsSzolgáltatásForgalomBizonylatokAlapjánToolStripMenuItem"
        Me.TételÉsSzolgáltatásForgalomBizonylatokAlapjánToolStripMenuItem.Text = "Tétel és szolgáltatás forgalom bizonylatok alapján"
        Me.TételCsoportForgalomBizonylatAlapjánToolStripMenuItem.Name = "TételCsoportForgalomBizonylatAlapjánToolStripMenuItem"
        Me.TételCsoportForgalomBizonylatAlapjánToolStripMenuItem.Text = "Tétel csoport forgalom bizonylat alapján"
        Me.BevételekÉsKiadásokBizonylatonkéntToolStripMenuItem.Name = "BevételekÉsKiadásokBizonylatonkéntToolStripMenuItem"
        Me.BevételekÉsKiadásokBizonylatonkéntToolStripMenuItem.Text = "Bevételek és kiadások bizonylatonként"
        Me.LemorzsolódóTételekÉsÜgyfelekToolStripMenuItem1.Name = "LemorzsolódóTételekÉsÜgyfelekToolStripMenuItem1"
        Me.LemorzsolódóTételekÉsÜgyfelekToolStripMenuItem1.Text = "Lemorzsolódó tételek és ügyfelek"
        Me.CSIRiportToolStripMenuItem.Name = "CSIRiportToolStripMenuItem"
        Me.CSIRiportToolStripMenuItem.Text = "CSI riport"
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.KészletértékLekérdezésToolStripMenuItem.Name = "KészletértékLekérdezésToolStripMenuItem"
        Me.KészletértékLekérdezésToolStripMenuItem.Text = "Készletérték lekérdezés"
        Me.EladottÁrukBeszerzésiÉrtékeToolStripMenuItem.Name = "EladottÁrukBeszerzésiÉrtékeToolStripMenuItem"
        Me.EladottÁrukBeszerzésiÉrtékeToolStripMenuItem.Text = "Eladott áruk beszerzési értéke"
        Me.ToolStripMenuItem48.Name = "ToolStripMenuItem48"
        Me.Lekerdezes_WebáruházAdatokToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BeÉsKilpésekNaplójaToolStripMenuItem, Me.KereséselkÉsEredményekToolStripMenuItem, Me.ToolStripMenuItem49, Me.BejelentkezésiNaplóToolStripMenuItem})
        Me.Lekerdezes_WebáruházAdatokToolStripMenuItem.Name = "Lekerdezes_WebáruházAdatokToolStripMenuItem"
        Me.Lekerdezes_WebáruházAdatokToolStripMenuItem.Text = "Webáruház adatok"
        Me.BeÉsKilpésekNaplójaToolStripMenuItem.Name = "BeÉsKilpésekNaplójaToolStripMenuItem"
        Me.BeÉsKilpésekNaplójaToolStripMenuItem.Text = "Be- és kilépések naplója"
        Me.KereséselkÉsEredményekToolStripMenuItem.Name = "KereséselkÉsEredményekToolStripMenuItem"
        Me.KereséselkÉsEredményekToolStripMenuItem.Text = "Keresések és eredmények"
        Me.ToolStripMenuItem49.Name = "ToolStripMenuItem49"
        Me.BejelentkezésiNaplóToolStripMenuItem.Name = "BejelentkezésiNaplóToolStripMenuItem"
        Me.BejelentkezésiNaplóToolStripMenuItem.Text = "Bejelentkezési napló"
        Me.ToolStripMenuItem50.Name = "ToolStripMenuItem50"
        Me.SMSKüldésNaplóToolStripMenuItem.Name = "SMSKüldésNaplóToolStripMenuItem"
        Me.SMSKüldésNaplóToolStripMenuItem.Text = "SMS küldés napló"
        Me.AblakokToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LépcsőzetesToolStripMenuItem, Me.VízszintesElrendezésToolStripMenuItem, Me.FüggőlegesElrendezésToolStripMenuItem})
        Me.AblakokToolStripMenuItem.Name = "AblakokToolStripMenuItem"
        Me.AblakokToolStripMenuItem.Text = "Ablakok"
        Me.LépcsőzetesToolStripMenuItem.Name = "LépcsőzetesToolStripMenuItem"
        Me.LépcsőzetesToolStripMenuItem.Text = "Lépcsőzetes"
        Me.VízszintesElrendezésToolStripMenuItem.Name = "VízszintesElrendezésToolStripMenuItem"
        Me.VízszintesElrendezésToolStripMenuItem.Text = "Vízszintes elrendezés"
        Me.FüggőlegesElrendezésToolStripMenuItem.Name = "FüggőlegesElrendezésToolStripMenuItem"
        Me.FüggőlegesElrendezésToolStripMenuItem.Text = "Függőleges elrendezés"
        Me.SúgóToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SúgóToolStripMenuItem1, Me.ToolStripMenuItem12, Me.ÚjVerzióEllenőrzéseToolStripMenuItem, Me.TermékAktiválásToolStripMenuItem, Me.MegrendelésFeladásaToolStripMenuItem, Me.ToolStripMenuItem11, Me.ImgyenesTávsegítToolStripMenuItem, Me.HírlevélFeliratkozásToolStripMenuItem, Me.TesztEmailKüldéseToolStripMenuItem, Me.ToolStripMenuItem44, Me.NévjegyToolStripMenuItem})
        Me.SúgóToolStripMenuItem.Name = "SúgóToolStripMenuItem"
        Me.SúgóToolStripMenuItem.Text = "Súgó"
        Me.SúgóToolStripMenuItem1.Name = "SúgóToolStripMenuItem1"
        Me.SúgóToolStripMenuItem1.Text = "Súgó"
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ÚjVerzióEllenőrzéseToolStripMenuItem.Name = "ÚjVerzióEllenőrzéseToolStripMenuItem"
        Me.ÚjVerzióEllenőrzéseToolStripMenuItem.Text = "Új verzió ellenőrzése"
        Me.TermékAktiválásToolStripMenuItem.Name = "TermékAktiválásToolStripMenuItem"
        Me.TermékAktiválásToolStripMenuItem.Text = "Termék aktiválás"
        Me.MegrendelésFeladásaToolStripMenuItem.Name = "MegrendelésFeladásaToolStripMenuItem"
        Me.MegrendelésFeladásaToolStripMenuItem.Text = "Megrendelés feladása"
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ImgyenesTávsegítToolStripMenuItem.Name = "ImgyenesTávsegítToolStripMenuItem"
        Me.ImgyenesTávsegítToolStripMenuItem.Text = "Ingyenes távsegítség"
        Me.HírlevélFeliratkozásToolStripMenuItem.Name = "HírlevélFeliratkozásToolStripMenuItem"
        Me.HírlevélFeliratkozásToolStripMenuItem.Text = "Hírlevél feliratkozás"
        Me.TesztEmailKüldéseToolStripMenuItem.Name = "TesztEmailKüldéseToolStripMenuItem"
        Me.TesztEmailKüldéseToolStripMenuItem.Text = "Teszt email küldése"
        Me.ToolStripMenuItem44.Name = "ToolStripMenuItem44"
        Me.NévjegyToolStripMenuItem.Name = "NévjegyToolStripMenuItem"
        Me.NévjegyToolStripMenuItem.Text = "Névjegy"
        '
        'cmnu_PtRobot
        '
        Me.cmnu_PtRobot.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÜtemezésFuttatásaMostToolStripMenuItem, Me.ToolStripMenuItem37, Me.RobotKikapcsolásaToolStripMenuItem})
        Me.cmnu_PtRobot.Name = "cmnu_PtRobot"
        Me.cmnu_PtRobot.Size = New System.Drawing.Size(200, 54)
        Me.ÜtemezésFuttatásaMostToolStripMenuItem.Name = "ÜtemezésFuttatásaMostToolStripMenuItem"
        Me.ÜtemezésFuttatásaMostToolStripMenuItem.Text = "Ütemezés futtatása most"
        Me.ToolStripMenuItem37.Name = "ToolStripMenuItem37"
        Me.RobotKikapcsolásaToolStripMenuItem.Name = "RobotKikapcsolásaToolStripMenuItem"
        Me.RobotKikapcsolásaToolStripMenuItem.Text = "Robot kikapcsolása"
        '
        'cmd_Ertesitesek
        '
        Me.cmd_Ertesitesek.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BefizetetlenKimenőSzámlákToolStripMenuItem, Me.KifizetetlenBejövőSzámlákToolStripMenuItem, Me.NemBevételezettBejövőSzámlákToolStripMenuItem, Me.HibásNAVSzámlaAdatszolgáltatásToolStripMenuItem, Me.ToolStripMenuItem15, Me.ElektronikusSzámlaEgyenlegToolStripMenuItem, Me.LejártHatáridejűTermékAPolconToolStripMenuItem, Me.ToolStripMenuItem57, Me.BeállításToolStripMenuItem1})
        Me.BefizetetlenKimenőSzámlákToolStripMenuItem.Name = "BefizetetlenKimenőSzámlákToolStripMenuItem"
        Me.BefizetetlenKimenőSzámlákToolStripMenuItem.Text = "Befizetetlen kimenő számlák"
        Me.KifizetetlenBejövőSzámlákToolStripMenuItem.Name = "KifizetetlenBejövőSzámlákToolStripMenuItem"
        Me.KifizetetlenBejövőSzámlákToolStripMenuItem.Text = "Kifizetetlen bejövő számlák"
        Me.NemBevételezettBejövőSzámlákToolStripMenuItem.Name = "NemBevételezettBejövőSzámlákToolStripMenuItem"
        Me.NemBevételezettBejövőSzámlákToolStripMenuItem.Text = "Nem bevételezett bejövő számlák"
        Me.HibásNAVSzámlaAdatszolgáltatásToolStripMenuItem.Name = "HibásNAVSzámlaAdatszolgáltatásToolStripMenuItem"
        Me.HibásNAVSzámlaAdatszolgáltatásToolStripMenuItem.Text = "Hibás NAV számla adatszolgáltatás"
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ElektronikusSzámlaEgyenlegToolStripMenuItem.Name = "ElektronikusSzámlaEgyenlegToolStripMenuItem"
        Me.ElektronikusSzámlaEgyenlegToolStripMenuItem.Text = "Elektronikus számla egyenleg"
        Me.LejártHatáridejűTermékAPolconToolStripMenuItem.Name = "LejártHatáridejűTermékAPolconToolStripMenuItem"
        Me.LejártHatáridejűTermékAPolconToolStripMenuItem.Text = "Lejárt határidejű termék a polcon"
        Me.ToolStripMenuItem57.Name = "ToolStripMenuItem57"
        Me.BeállításToolStripMenuItem1.Name = "BeállításToolStripMenuItem1"
        Me.BeállításToolStripMenuItem1.Text = "Beállítás"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmd_ÚjSzámlaKészítéseToolStripMenuItem, Me.cmd_ÚjDíjbekérőKészítéseToolStripMenuItem, Me.cmd_ÚjSzállítólevélToolStripMenuItem, Me.cmd_ÚjÁrajánlatToolStripMenuItem, Me.cmd_ÚjBejövőRendelésToolStripMenuItem, Me.cmd_ÚjKimenőRendelésKészítéseToolStripMenuItem, Me.cmd_BizonylatMűveletekToolStripMenuItem, Me.ToolStripSeparator2, Me.cmd_SzámlázásWebáruházbólToolStripMenuItem, Me.ToolStripSeparator3, Me.cmd_PénztárgépesEladásToolStripMenuItem, Me.ToolStripSeparator10, Me.cmd_KiadásiPénztárbizonylatKészítéseToolStripMenuItem, Me.cmd_BevételiPénztárbizonylatRögzítéseToolStripMenuItem, Me.cmd_BizonylatokMegtekintéseToolStripMenuItem, Me.ToolStripSeparator4, Me.cmd_BevételezésRaktárbaToolStripMenuItem, Me.cmd_KészletMegtekintéseToolStripMenuItem, Me.ToolStripSeparator8, Me.cmd_IktatásToolStripMenuItem, Me.cmd_KeresésToolStripMenuItem, Me.ToolStripSeparator9, Me.cmd_ÜgyfelekToolStripMenuItem, Me.cmd_TételekÉsSzolgáltatásokToolStripMenuItem, Me.ToolStripSeparator5, Me.cmd_EUAdószámEllenőrzése, Me.ToolStripSeparator6, Me.cmd_Ertesitesek, Me.ToolStripSeparator7, Me.cmd_DemoModulokBeKi, Me.cmd_TesztFejlesztes, Me.cmd_mostai, Me.tsp_ProgressBar, Me.cmd_fix_EgyediToolbarBeallitasa, Me.txt_fix_KeresesSugoban, Me.lbl_fix_1, Me.sep_fix_1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1184, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.cmd_ÚjSzámlaKészítéseToolStripMenuItem.Name = "cmd_ÚjSzámlaKészítéseToolStripMenuItem"
        Me.cmd_ÚjSzámlaKészítéseToolStripMenuItem.Text = "Számla"
        Me.cmd_ÚjSzámlaKészítéseToolStripMenuItem.ToolTipText = "Új számla készítése"
        Me.cmd_ÚjDíjbekérőKészítéseToolStripMenuItem.Name = "cmd_ÚjDíjbekérőKészítéseToolStripMenuItem"
        Me.cmd_ÚjDíjbekérőKészítéseToolStripMenuItem.Text = "Díjbekérő"
        Me.cmd_ÚjDíjbekérőKészítéseToolStripMenuItem.ToolTipText = "Új díjbekérő készítése"
        Me.cmd_ÚjSzállítólevélToolStripMenuItem.Name = "cmd_ÚjSzállítólevélToolStripMenuItem"
        Me.cmd_ÚjSzállítólevélToolStripMenuItem.Text = "Szállítólevél"
        Me.cmd_ÚjSzállítólevélToolStripMenuItem.ToolTipText = "Új szállítólevél"
        Me.cmd_ÚjÁrajánlatToolStripMenuItem.Name = "cmd_ÚjÁrajánlatToolStripMenuItem"
        Me.cmd_ÚjÁrajánlatToolStripMenuItem.Text = "Árajánlat"
        Me.cmd_ÚjÁrajánlatToolStripMenuItem.ToolTipText = "Új árajánlat"
        Me.cmd_ÚjBejövőRendelésToolStripMenuItem.Name = "cmd_ÚjBejövőRendelésToolStripMenuItem"
        Me.cmd_ÚjBejövőRendelésToolStripMenuItem.Text = "Bejövő rendelés"
        Me.cmd_ÚjBejövőRendelésToolStripMenuItem.ToolTipText = "Új bejövő rendelés"
        Me.cmd_ÚjKimenőRendelésKészítéseToolStripMenuItem.Name = "cmd_ÚjKimenőRendelésKészítéseToolStripMenuItem"
        Me.cmd_ÚjKimenőRendelésKészítéseToolStripMenuItem.Text = "Kimenő rendelés"
        Me.cmd_ÚjKimenőRendelésKészítéseToolStripMenuItem.ToolTipText = "Új kimenő rendelés készítése"
        Me.cmd_BizonylatMűveletekToolStripMenuItem.Name = "cmd_BizonylatMűveletekToolStripMenuItem"
        Me.cmd_BizonylatMűveletekToolStripMenuItem.Text = "Bizonylatok"
        Me.cmd_BizonylatMűveletekToolStripMenuItem.ToolTipText = "Bizonylat műveletek"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.cmd_SzámlázásWebáruházbólToolStripMenuItem.Name = "cmd_SzámlázásWebáruházbólToolStripMenuItem"
        Me.cmd_SzámlázásWebáruházbólToolStripMenuItem.Text = "Webáruház"
        Me.cmd_SzámlázásWebáruházbólToolStripMenuItem.ToolTipText = "Számlázás webáruházból"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.cmd_PénztárgépesEladásToolStripMenuItem.Name = "cmd_PénztárgépesEladásToolStripMenuItem"
        Me.cmd_PénztárgépesEladásToolStripMenuItem.Text = "Pénztárgép"
        Me.cmd_PénztárgépesEladásToolStripMenuItem.ToolTipText = "Pénztárgépes eladás"
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.cmd_KiadásiPénztárbizonylatKészítéseToolStripMenuItem.Name = "cmd_KiadásiPénztárbizonylatKészítéseToolStripMenuItem"
        Me.cmd_KiadásiPénztárbizonylatKészítéseToolStripMenuItem.Text = "Kiadás"
        Me.cmd_KiadásiPénztárbizonylatKészítéseToolStripMenuItem.ToolTipText = "Kiadási pénztárbizonylat készítése"
        Me.cmd_BevételiPénztárbizonylatRögzítéseToolStripMenuItem.Name = "cmd_BevételiPénztárbizonylatRögzítéseToolStripMenuItem"
        Me.cmd_BevételiPénztárbizonylatRögzítéseToolStripMenuItem.Text = "Bevétel"
        Me.cmd_BevételiPénztárbizonylatRögzítéseToolStripMenuItem.ToolTipText = "Bevételi pénztárbizonylat rögzítése"
        Me.cmd_BizonylatokMegtekintéseToolStripMenuItem.Name = "cmd_BizonylatokMegtekintéseToolStripMenuItem"
        Me.cmd_BizonylatokMegtekintéseToolStripMenuItem.Text = "Pénztár"
        Me.cmd_BizonylatokMegtekintéseToolStripMenuItem.ToolTipText = "Bizonylatok megtekintése"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.cmd_BevételezésRaktárbaToolStripMenuItem.Name = "cmd_BevételezésRaktárbaToolStripMenuItem"
        Me.cmd_BevételezésRaktárbaToolStripMenuItem.Text = "Bevételezés"
        Me.cmd_BevételezésRaktárbaToolStripMenuItem.ToolTipText = "Bevételezés raktárba"
        Me.cmd_KészletMegtekintéseToolStripMenuItem.Name = "cmd_KészletMegtekintéseToolStripMenuItem"
        Me.cmd_KészletMegtekintéseToolStripMenuItem.Text = "Készlet"
        Me.cmd_KészletMegtekintéseToolStripMenuItem.ToolTipText = "Készlet megtekintése"
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.cmd_IktatásToolStripMenuItem.Name = "cmd_IktatásToolStripMenuItem"
        Me.cmd_IktatásToolStripMenuItem.Text = "Iktatás"
        Me.cmd_IktatásToolStripMenuItem.ToolTipText = "Iktatás"
        Me.cmd_KeresésToolStripMenuItem.Name = "cmd_KeresésToolStripMenuItem"
        Me.cmd_KeresésToolStripMenuItem.Text = "Keresés"
        Me.cmd_KeresésToolStripMenuItem.ToolTipText = "Keresés"
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.cmd_ÜgyfelekToolStripMenuItem.Name = "cmd_ÜgyfelekToolStripMenuItem"
        Me.cmd_ÜgyfelekToolStripMenuItem.Text = "Ügyfelek"
        Me.cmd_ÜgyfelekToolStripMenuItem.ToolTipText = "Ügyfelek"
        Me.cmd_TételekÉsSzolgáltatásokToolStripMenuItem.Name = "cmd_TételekÉsSzolgáltatásokToolStripMenuItem"
        Me.cmd_TételekÉsSzolgáltatásokToolStripMenuItem.Text = "Tételek"
        Me.cmd_TételekÉsSzolgáltatásokToolStripMenuItem.ToolTipText = "Tételek és szolgáltatások"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.cmd_EUAdószámEllenőrzése.Name = "cmd_EUAdószámEllenőrzése"
        Me.cmd_EUAdószámEllenőrzése.Text = "EU adószám"
        Me.cmd_EUAdószámEllenőrzése.ToolTipText = "EU adószám ellenőrzése"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.cmd_Ertesitesek.Name = "cmd_Ertesitesek"
        Me.cmd_Ertesitesek.Text = "Értesítések"
        Me.cmd_Ertesitesek.ToolTipText = "Értesítések"
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.cmd_DemoModulokBeKi.Name = "cmd_DemoModulokBeKi"
        Me.cmd_DemoModulokBeKi.Text = "Demó modulok"
        Me.cmd_DemoModulokBeKi.ToolTipText = "Szükséges modulok be- és kikapcsolása"
        Me.cmd_DemoModulokBeKi.Visible = False
        Me.cmd_TesztFejlesztes.Name = "cmd_TesztFejlesztes"
        Me.cmd_TesztFejlesztes.Text = "Teszt"
        Me.cmd_TesztFejlesztes.ToolTipText = "Teszt (fejlesztés)"
        Me.cmd_TesztFejlesztes.Visible = False
        Me.cmd_TesztFejlesztes.Enabled = False
        Me.cmd_mostai.Name = "cmd_mostai"
        Me.cmd_mostai.Text = "MOST AI"
        Me.cmd_mostai.ToolTipText = "MOST AI"
        Me.tsp_ProgressBar.Name = "tsp_ProgressBar"
        Me.tsp_ProgressBar.Visible = False
        Me.cmd_fix_EgyediToolbarBeallitasa.Name = "cmd_fix_EgyediToolbarBeallitasa"
        Me.cmd_fix_EgyediToolbarBeallitasa.Text = "Egyedi eszköztár"
        Me.cmd_fix_EgyediToolbarBeallitasa.ToolTipText = "Egyedi eszköztár beállítása"
        Me.cmd_fix_EgyediToolbarBeallitasa.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.txt_fix_KeresesSugoban.Name = "txt_fix_KeresesSugoban"
        Me.txt_fix_KeresesSugoban.Text = "Keresés a súgóban..."
        Me.txt_fix_KeresesSugoban.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.txt_fix_KeresesSugoban.Size = New System.Drawing.Size(160, 25)
        Me.lbl_fix_1.Name = "lbl_fix_1"
        Me.lbl_fix_1.Text = "Súgó:"
        Me.lbl_fix_1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.sep_fix_1.Name = "sep_fix_1"
        Me.sep_fix_1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsl_CegNeve, Me.tsl_FelhasznaloNeve, Me.tsl_FelhasznaloCsoport, Me.tsl_Szerver, Me.tsl_Adatbazis, Me.tsl_Datum, Me.tsl_Nyelv, Me.tsl_ZennotorMod, Me.tsl_MostVonalkodolvasoMobil, Me.tsl_ures, Me.tsp_ShopRenter, Me.tsl_PtLogo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 639)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1184, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.tsl_CegNeve.Name = "tsl_CegNeve"
        Me.tsl_CegNeve.Text = "Cég"
        Me.tsl_FelhasznaloNeve.Name = "tsl_FelhasznaloNeve"
        Me.tsl_FelhasznaloNeve.Text = "Felhasználó"
        Me.tsl_FelhasznaloCsoport.Name = "tsl_FelhasznaloCsoport"
        Me.tsl_FelhasznaloCsoport.Text = "Felhasználó csoport"
        Me.tsl_Szerver.Name = "tsl_Szerver"
        Me.tsl_Szerver.Text = "Szerver"
        Me.tsl_Adatbazis.Name = "tsl_Adatbazis"
        Me.tsl_Adatbazis.Text = "Adatbázis"
        Me.tsl_Datum.Name = "tsl_Datum"
        Me.tsl_Datum.Text = "Dátum"
        Me.tsl_Nyelv.Name = "tsl_Nyelv"
        Me.tsl_Nyelv.ToolTipText = "Nyelv"
        Me.tsl_Nyelv.Visible = False
        Me.tsl_ZennotorMod.Name = "tsl_ZennotorMod"
        Me.tsl_ZennotorMod.Text = "zennotor"
        Me.tsl_ZennotorMod.Visible = False
        Me.tsl_MostVonalkodolvasoMobil.Name = "tsl_MostVonalkodolvasoMobil"
        Me.tsl_MostVonalkodolvasoMobil.Text = "Mobil vonalkódolvasó"
        Me.tsl_MostVonalkodolvasoMobil.Visible = False
        Me.tsl_ures.Name = "tsl_ures"
        Me.tsl_ures.Spring = True
        Me.tsl_ures.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsp_ShopRenter.Name = "tsp_ShopRenter"
        Me.tsp_ShopRenter.Visible = False
        Me.tsl_PtLogo.IsLink = True
        Me.tsl_PtLogo.Name = "tsl_PtLogo"
        Me.tsl_PtLogo.Text = "ZaldaVik"
        '
        'ToolTip_BuborekTipp, tálca ikonok, időzítők, háttérszálak
        '
        Me.ToolTip_BuborekTipp.IsBalloon = True
        Me.NotifyIcon1.Text = "MOST"
        Me.nti_PtRobot.ContextMenuStrip = Me.cmnu_PtRobot
        Me.nti_PtRobot.Text = "MOST Robot"
        Me.nti_Chat.Text = "MOST Chat"
        Me.tmr_KeepAlive.Interval = 300000
        Me.bgw_ShopRenterWebSzinkron.WorkerReportsProgress = True
        Me.bgw_ShopRenterWebSzinkron.WorkerSupportsCancellation = True
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.imglst_Ertesitesek.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imglst_Ertesitesek.ImageSize = New System.Drawing.Size(16, 16)
        Me.imglst_Ertesitesek.TransparentColor = System.Drawing.Color.Transparent
        Me.ErrorProvider1.ContainerControl = Me
        '
        'pnl_HalozatiHiba
        '
        Me.pnl_HalozatiHiba.BackColor = System.Drawing.Color.MistyRose
        Me.pnl_HalozatiHiba.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_HalozatiHiba.Controls.Add(Me.Label1)
        Me.pnl_HalozatiHiba.Controls.Add(Me.PictureBox1)
        Me.pnl_HalozatiHiba.Location = New System.Drawing.Point(380, 240)
        Me.pnl_HalozatiHiba.Name = "pnl_HalozatiHiba"
        Me.pnl_HalozatiHiba.Size = New System.Drawing.Size(420, 72)
        Me.pnl_HalozatiHiba.TabIndex = 3
        Me.pnl_HalozatiHiba.Visible = False
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        Me.Label1.Location = New System.Drawing.Point(64, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(344, 52)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Hálózati hiba: megszakadt a kapcsolat az adatbázis szerverrel."
        '
        'pnl_ProgressBarMegsem
        '
        Me.pnl_ProgressBarMegsem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_ProgressBarMegsem.Controls.Add(Me.cmd_ProgressBarMegsem)
        Me.pnl_ProgressBarMegsem.Controls.Add(Me.lbl_Szoveg)
        Me.pnl_ProgressBarMegsem.Location = New System.Drawing.Point(12, 60)
        Me.pnl_ProgressBarMegsem.Name = "pnl_ProgressBarMegsem"
        Me.pnl_ProgressBarMegsem.Size = New System.Drawing.Size(360, 64)
        Me.pnl_ProgressBarMegsem.TabIndex = 4
        Me.pnl_ProgressBarMegsem.Visible = False
        Me.lbl_Szoveg.Location = New System.Drawing.Point(8, 8)
        Me.lbl_Szoveg.Name = "lbl_Szoveg"
        Me.lbl_Szoveg.Size = New System.Drawing.Size(252, 46)
        Me.lbl_Szoveg.TabIndex = 0
        Me.cmd_ProgressBarMegsem.Location = New System.Drawing.Point(268, 17)
        Me.cmd_ProgressBarMegsem.Name = "cmd_ProgressBarMegsem"
        Me.cmd_ProgressBarMegsem.Size = New System.Drawing.Size(80, 28)
        Me.cmd_ProgressBarMegsem.TabIndex = 1
        Me.cmd_ProgressBarMegsem.Text = "Mégsem"
        Me.ToolTip1.SetToolTip(Me.cmd_ProgressBarMegsem, "A folyamat megszakítása.")
        Me.cmd_ProgressBarMegsem.UseVisualStyleBackColor = True
        '
        'pnl_MostAiMarketing
        '
        Me.pnl_MostAiMarketing.BackColor = System.Drawing.Color.White
        Me.pnl_MostAiMarketing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_MostAiMarketing.Controls.Add(Me.img_MostAiMarketing_Close)
        Me.pnl_MostAiMarketing.Controls.Add(Me.pnl_MostAiMarketing_Szoveg)
        Me.pnl_MostAiMarketing.Controls.Add(Me.pnl_MostAiMarketing_Cim)
        Me.pnl_MostAiMarketing.Controls.Add(Me.PictureBox2)
        Me.pnl_MostAiMarketing.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnl_MostAiMarketing.Location = New System.Drawing.Point(700, 60)
        Me.pnl_MostAiMarketing.Name = "pnl_MostAiMarketing"
        Me.pnl_MostAiMarketing.Size = New System.Drawing.Size(300, 104)
        Me.pnl_MostAiMarketing.TabIndex = 5
        Me.pnl_MostAiMarketing.Visible = False
        Me.PictureBox2.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        Me.pnl_MostAiMarketing_Cim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.pnl_MostAiMarketing_Cim.Location = New System.Drawing.Point(64, 8)
        Me.pnl_MostAiMarketing_Cim.Name = "pnl_MostAiMarketing_Cim"
        Me.pnl_MostAiMarketing_Cim.Size = New System.Drawing.Size(204, 20)
        Me.pnl_MostAiMarketing_Cim.TabIndex = 1
        Me.pnl_MostAiMarketing_Cim.Text = "MOST AI"
        Me.pnl_MostAiMarketing_Szoveg.Location = New System.Drawing.Point(64, 32)
        Me.pnl_MostAiMarketing_Szoveg.Name = "pnl_MostAiMarketing_Szoveg"
        Me.pnl_MostAiMarketing_Szoveg.Size = New System.Drawing.Size(226, 64)
        Me.pnl_MostAiMarketing_Szoveg.TabIndex = 2
        Me.pnl_MostAiMarketing_Szoveg.Text = "Kérdezze a MOST AI asszisztenst! Kattintson ide a megnyitásához."
        Me.img_MostAiMarketing_Close.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_MostAiMarketing_Close.Location = New System.Drawing.Point(278, 4)
        Me.img_MostAiMarketing_Close.Name = "img_MostAiMarketing_Close"
        Me.img_MostAiMarketing_Close.Size = New System.Drawing.Size(16, 16)
        Me.img_MostAiMarketing_Close.TabIndex = 3
        Me.img_MostAiMarketing_Close.TabStop = False
        Me.ToolTip1.SetToolTip(Me.img_MostAiMarketing_Close, "Bezárás, többé nem jelenik meg.")
        '
        'frm_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 661)
        Me.Controls.Add(Me.pnl_MostAiMarketing)
        Me.Controls.Add(Me.pnl_ProgressBarMegsem)
        Me.Controls.Add(Me.pnl_HalozatiHiba)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frm_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MOST"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.cmnu_PtRobot.ResumeLayout(False)
        Me.cmnu_PtRobot.PerformLayout()
        Me.pnl_HalozatiHiba.ResumeLayout(False)
        Me.pnl_HalozatiHiba.PerformLayout()
        Me.pnl_ProgressBarMegsem.ResumeLayout(False)
        Me.pnl_ProgressBarMegsem.PerformLayout()
        Me.pnl_MostAiMarketing.ResumeLayout(False)
        Me.pnl_MostAiMarketing.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_MostAiMarketing_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
