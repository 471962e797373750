Partial Class frm_F_Beallitasok
    Inherits System.Windows.Forms.Form

    Friend WithEvents set_sql_nud_SzervizVallalasiHataridoNapokban As NumericUpDown
    Friend WithEvents Label68 As Label
    Friend WithEvents set_sql_chk_GepjarmuSzerviz As CheckBox
    Friend WithEvents set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese As CheckBox
    Friend WithEvents set_sql_chk_MunkalapokonSzervizesModosithatArat As CheckBox
    Friend WithEvents set_sql_chk_SzervizbenMunkalapTerhelesMasikFelhasznaloval As CheckBox
    Friend WithEvents set_sql_chk_MunkalapGarosTeteleitSzamlaraNullaval As CheckBox
    Friend WithEvents set_sql_chk_SzervizhataridomegadasaKotelezo As CheckBox
    Friend WithEvents set_sql_chk_GepjarmuSzerviz_UzemanyagSzintKotelezo As CheckBox
    Friend WithEvents set_sql_chk_GepjarmuSzerviz_KilometerKotelezo As CheckBox
    Friend WithEvents set_sql_chk_Szerviz_VallalasiDijMegadasaKotelezo As CheckBox
    Friend WithEvents set_sql_chk_GepjarmuSzerviz_MuszakiKotelezo As CheckBox
    Friend WithEvents set_sql_chk_CikkszamAutomataGeneralasa As CheckBox
    Friend WithEvents set_sql_chk_UgyfelAdoszamLehetAzonos As CheckBox
    Friend WithEvents set_sql_chk_SzervizbenMunkalapraAtvettTelekListajaNyomtatasa As CheckBox
    Friend WithEvents set_sql_chk_SzervizLaponHibaLeirasaKiemeltMeretbenNyomtatva As CheckBox
    Friend WithEvents set_sql_chk_RaktarbevetVegenBizonylatNyomtatasErtekkel As CheckBox
    Friend WithEvents set_sql_nud_SzervizHibajegyenEnnyiUresSorAtvettTetelekhez As NumericUpDown
    Friend WithEvents Label69 As Label
    Friend WithEvents set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa As CheckBox
    Friend WithEvents set_sql_chk_HibajegyletrehozasakorAzonnalHozzonLetreMunkalapotIs As CheckBox
    Friend WithEvents set_sql_chk_SzervizSzamlazasraOsszesitve As CheckBox
    Friend WithEvents set_sql_chk_TeruletEsTerfogatSzamitasBe As CheckBox
    Friend WithEvents lnk_SmtpAdatokZaldavik As LinkLabel
    Friend WithEvents set_sql_chk_lejaratiDatumKezelese As CheckBox
    Friend WithEvents lnk_EmailJelszoLatható As LinkLabel
    Friend WithEvents pnl_Raktar As Panel
    Friend WithEvents PageSetupDialog1 As PageSetupDialog
    Friend WithEvents set_sql_chk_EgySzamlaraCsakEgyHibajegykerulhet As CheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents set_sql_chk_CikkszamKozepebenIsKeressen As CheckBox
    Friend WithEvents lnk_Eszamla_KiszolgaloJelszo_lathato As LinkLabel
    Friend WithEvents lnk_Eszamla_KiszolgaloTeszt As LinkLabel
    Friend WithEvents grp_PenztarGepAutomatikusJelentes As GroupBox
    Friend WithEvents set_sql_txt_AutomatikusPenztargepJelentes_TranzakciokTorlese As CheckBox
    Friend WithEvents lbl_AutomatikusPenztargepJelentes_EmailCim As Label
    Friend WithEvents set_sql_txt_AutomatikusPenztargepJelentes_EmailCime As TextBox
    Friend WithEvents set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva As CheckBox
    Friend WithEvents grp_PenztargepUresGroupbox As GroupBox
    Friend WithEvents GroupBox24 As GroupBox
    Friend WithEvents set_sql_chk_NETA_bekapcsolva As CheckBox
    Friend WithEvents grp_WebaruhazAPI As GroupBox
    Friend WithEvents lbl_WebaruhazEgyeb_URL As Label
    Friend WithEvents set_sql_chk_WebaruhazEgyeb As CheckBox
    Friend WithEvents set_sql_txt_WebaruhazEgyeb_URL As TextBox
    Friend WithEvents set_sql_txt_WebaruhazEgyeb_API As TextBox
    Friend WithEvents lbl_WebaruhazEgyeb_API As Label
    Friend WithEvents Usr_Info_label1 As usr_Info_label
    Friend WithEvents lnk_WebaruhazEgyebTeszt As LinkLabel
    Friend WithEvents set_sql_chk_NETA_kedvezmeny_netaval_csokkentett_egysegarra As CheckBox
    Friend WithEvents set_sql_chk_LOTkezelese As CheckBox

End Class
