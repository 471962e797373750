Partial Class frm_F_Beallitasok
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.lnk_SmtpEllenorzes = New System.Windows.Forms.LinkLabel()
        Me.lnk_KonyvtarNyitasa = New System.Windows.Forms.LinkLabel()
        Me.lnk_Dirselect = New System.Windows.Forms.LinkLabel()
        Me.lnk_Webaruhaz_EgyediDokumentacio = New System.Windows.Forms.LinkLabel()
        Me.lnk_UnasApiBeallitasok = New System.Windows.Forms.LinkLabel()
        Me.lnk_EmlekeztetoLeirasa = New System.Windows.Forms.LinkLabel()
        Me.lnk_EszamlaMasolatokHelye_Megtekintes = New System.Windows.Forms.LinkLabel()
        Me.lnk_EszamlaMasolatokHelye = New System.Windows.Forms.LinkLabel()
        Me.set_sql_pct_SzinCimkekEsAdatok = New System.Windows.Forms.PictureBox()
        Me.set_sql_pct_SzinVonalak = New System.Windows.Forms.PictureBox()
        Me.set_sql_pct_SzinHatter = New System.Windows.Forms.PictureBox()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.lnk_OsszesBizonylatExportalasaXmlbe = New System.Windows.Forms.LinkLabel()
        Me.lnk_PenztargepTorles = New System.Windows.Forms.LinkLabel()
        Me.lnk_PenztargepModositas = New System.Windows.Forms.LinkLabel()
        Me.lnk_PenztargepUj = New System.Windows.Forms.LinkLabel()
        Me.set_sql_chk_TetelModositasaKeszBizonylatonMegengedett = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_IFA_bekapcsolva = New System.Windows.Forms.CheckBox()
        Me.lnk_EdiKodMiEz = New System.Windows.Forms.LinkLabel()
        Me.lnk_POSteszt = New System.Windows.Forms.LinkLabel()
        Me.set_sql_cmb_SulyMertekegysegNeve = New System.Windows.Forms.ComboBox()
        Me.set_sql_chk_SulyMertekegyseg = New System.Windows.Forms.CheckBox()
        Me.set_sql_cmb_IktatasMaximalisFileMeretMb = New System.Windows.Forms.ComboBox()
        Me.set_sql_chk_BizonylatKiallitasUtanXmlExportIde_Cegenkent = New System.Windows.Forms.CheckBox()
        Me.set_sql_nud_ArresMinimumFigyelese = New System.Windows.Forms.NumericUpDown()
        Me.set_sql_chk_VonalkodAutomataGeneralasa = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_EmailKikapcsolva = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_CikkszamAutomataGeneralasa = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_SzervizLaponHibaLeirasaKiemeltMeretbenNyomtatva = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_EgySzamlaraCsakEgyHibajegykerulhet = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_CikkszamKozepebenIsKeressen = New System.Windows.Forms.CheckBox()
        Me.set_sql_txt_AutomatikusPenztargepJelentes_TranzakciokTorlese = New System.Windows.Forms.CheckBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.set_sql_chk_NETA_kedvezmeny_netaval_csokkentett_egysegarra = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_NETA_bekapcsolva = New System.Windows.Forms.CheckBox()
        Me.lnk_WebaruhazEgyebTeszt = New System.Windows.Forms.LinkLabel()
        Me.set_sql_chk_RaktarFoglalasKiajanlottArAlapbolNullaLegyen = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_EszamlaLegyenAlapertelmezes = New System.Windows.Forms.CheckBox()
        Me.set_sql_rdo_EszamlaCsatolva = New System.Windows.Forms.RadioButton()
        Me.set_sql_rdo_EszamlaLetoltesiLink = New System.Windows.Forms.RadioButton()
        Me.set_sql_chk_BevetelezeskorElteroBeszerArEsetenNeArazzon = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_ArresAlattNemErtekesithet = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_MunkalapUgyfelEsSajatPeldanyNyomtatasa = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_MunkalapKerdesNelkulNyomtat = New System.Windows.Forms.CheckBox()
        Me.set_sql_rdo_Eszamla_NeKuldjeEmailbenAzUgyfelnek = New System.Windows.Forms.RadioButton()
        Me.set_sql_txt_EmailSmtpOlvashatoNev = New System.Windows.Forms.TextBox()
        Me.set_sql_chk_DokumentumRogzitesekorKiseroVonalkodCimkeNyomtatasa = New System.Windows.Forms.CheckBox()
        Me.lnk_SmsTeszt = New System.Windows.Forms.LinkLabel()
        Me.set_sql_chk_UgyfelTelefonszamKotelezo = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva = New System.Windows.Forms.CheckBox()
        Me.lnk_Editel_BeerkezoRendelesekMappa_Kivalaszt = New System.Windows.Forms.LinkLabel()
        Me.set_sql_txt_EditelEditel_BeerkezoRendelesekMappa = New System.Windows.Forms.TextBox()
        Me.set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa = New System.Windows.Forms.CheckBox()
        Me.set_sql_txt_EmailReplyEmail = New System.Windows.Forms.TextBox()
        Me.set_sql_chk_UgyfelEmalKotelezo = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_GepjarmuSzerviz_GépjármuMegjegyzesMezoNyomtatasa = New System.Windows.Forms.CheckBox()
        Me.lnk_LegyenMindenkiEszamlas = New System.Windows.Forms.LinkLabel()
        Me.lnk_Edi_KimenoSzamlakEditel = New System.Windows.Forms.LinkLabel()
        Me.set_sql_txt_Edi_KimenoSzamlakEditel = New System.Windows.Forms.TextBox()
        Me.set_sql_chk_IktatasVegenToroljeCsatoltFileokat = New System.Windows.Forms.CheckBox()
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel()
        Me.set_sql_cmb_Ediport_XmlVerzio = New System.Windows.Forms.ComboBox()
        Me.set_sql_chk_LablecbenNyomtatasIdopont = New System.Windows.Forms.CheckBox()
        Me.set_reg_chk_MdiParentOff = New System.Windows.Forms.CheckBox()
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel()
        Me.lnk_ShopRenterTeszt = New System.Windows.Forms.LinkLabel()
        Me.set_sql_dtp_WebaruhazShopRenter_Datumtol = New System.Windows.Forms.DateTimePicker()
        Me.set_sql_chk_WebaruhazShopRenter_RendelésekbeolvasasaIndulaskor = New System.Windows.Forms.CheckBox()
        Me.set_sql_cmb_WebaruhazShopRenter_RendelésekTombje = New System.Windows.Forms.ComboBox()
        Me.pct_Gs1 = New System.Windows.Forms.PictureBox()
        Me.set_sql_chk_Webaruhaz_KeszletAdatokFrissitese = New System.Windows.Forms.CheckBox()
        Me.lnk_EszamlaEgyenleg = New System.Windows.Forms.LinkLabel()
        Me.lnk_SrjelszoMutat = New System.Windows.Forms.LinkLabel()
        Me.set_sql_chk_Edifact_TesztUzemmod = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_Webaruhaz_EladasiArAdatokFrissitese = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_Gepjarmu_RendszamMegadasaKotelezo = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_GyariSzamHasznalata = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_EgysegnyiMertekegysegEsMennyisegeKezeléseTetelhez = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_BelepeskorEllenorizzeVanNemletoltottRendeles = New System.Windows.Forms.CheckBox()
        Me.lnk_WebaruhazTorles = New System.Windows.Forms.LinkLabel()
        Me.lnk_WebaruhazModositas = New System.Windows.Forms.LinkLabel()
        Me.lnk_WebaruhazFelvitel = New System.Windows.Forms.LinkLabel()
        Me.set_sql_chk_AdattorloKodFunkcioBekapcsolasa = New System.Windows.Forms.CheckBox()
        Me.lnk_CikkszamGeneralasOsszestetelhez = New System.Windows.Forms.LinkLabel()
        Me.set_sql_chk_PenztergepenFifoSzerintiKiadas = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_RaktarFoglalasKeszletenFelul = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_EszamlaOsszesSzamlaLetoltesiLinkjenekMegosztasa = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_TobbSorosHosszutetelMegjegyzesekHasznalata = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_Webaruhaz_tetelMegnevezesekFrissitese = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_Gepjarmu_MotorszamLehetAzonos = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_UjTetelSzolgaltataslegyenAlapertelmezett = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_RaktarKoziMozgasnalEgysegarLegyenAzAtlagosBeszerzesi = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grp_AutomatikusMuveletekProgramIndulasakor = New System.Windows.Forms.GroupBox()
        Me.set_reg_chk_ArfolyamFrissitesbelepeskor = New System.Windows.Forms.CheckBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.lnk_ArfolyamokFrissiteseMost = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.set_reg_chk_MostEmlekeztetoInditasa = New System.Windows.Forms.CheckBox()
        Me.grp_Telefon = New System.Windows.Forms.GroupBox()
        Me.lnk_TelefonModulInditasaMost = New System.Windows.Forms.LinkLabel()
        Me.set_sql_chk_TelefonInditasabelepeskor = New System.Windows.Forms.CheckBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.set_reg_cmb_Vonalkod_Nyomtato = New System.Windows.Forms.ComboBox()
        Me.set_reg_chk_Vonalkod_Nyomtato_Bekapcsolva = New System.Windows.Forms.CheckBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.pct_PosPrinter = New System.Windows.Forms.PictureBox()
        Me.set_reg_chk_POS_Nyomtato_Bekapcsolva = New System.Windows.Forms.CheckBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.set_reg_cmb_POS_Nyomtato = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelyeTalca = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.set_reg_cmb_BoritekNyomtatasanakHelyeTalca = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.set_reg_cmb_BoritekNyomtatasanakHelye = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lnk_SargaCsekkPozicionalasBeallitasa = New System.Windows.Forms.LinkLabel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelyeTalca = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelye = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.set_sql_chk_UgyfelAdoszamLehetAzonos = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_UgyfelKodgeneralasa = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_UgyfelnevenekEgyedinekKellLennie = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_UgyfelEgyediAzonositoMegadasaKotelezo = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_UgyfelAdoszamMegadasaKotelezo = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.set_sql_chk_DRS_bekapcsolva = New System.Windows.Forms.CheckBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.set_sql_chk_KedvNyomtat_MegjegyzesbeFuzveListaArral = New System.Windows.Forms.CheckBox()
        Me.set_sql_rdo_KedvNyomtat_MegjegyzesbeFuzve = New System.Windows.Forms.RadioButton()
        Me.set_sql_rdo_KedvNyomtat_TetelAlaNegativban = New System.Windows.Forms.RadioButton()
        Me.set_sql_rdo_KedvNyomtat_EgyszeruenVonjaLeListaarbol = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.set_sql_chk_TeruletEsTerfogatSzamitasBe = New System.Windows.Forms.CheckBox()
        Me.set_sql_txt__CikkszamEloUtotagElvalaszto = New System.Windows.Forms.TextBox()
        Me.lbl_CikkszamEloUtotagElvalaszto = New System.Windows.Forms.Label()
        Me.set_sql_nud_MennyisegTizedeseinekSzama = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.set_sql_chk_CikkszamHasznalata_LehetAzonos = New System.Windows.Forms.CheckBox()
        Me.set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.set_sql_chk_VTSZSZJBekapcsolva = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_CikkszamHasznalata = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_VonalkodHasznalata = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat = New System.Windows.Forms.RadioButton()
        Me.set_sql_nud_EgysegarTizedeseinekSzama = New System.Windows.Forms.NumericUpDown()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzonDeVevonBelul = New System.Windows.Forms.RadioButton()
        Me.set_sql_rdo_UtolsoAr_NeKeresse = New System.Windows.Forms.RadioButton()
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzon = New System.Windows.Forms.RadioButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.grp_SmsKuldesBeallitasa = New System.Windows.Forms.GroupBox()
        Me.set_sql_txt_SmsJelszo = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.set_sql_txt_SmsEmailFelhasznalonev = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.set_sql_cmb_SmsSzolgaltato = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.lnk_SmtpAdatokZaldavik_ms = New System.Windows.Forms.LinkLabel()
        Me.lbl_ValaszEmailCim = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.lnk_SmtpAdatokZaldavik = New System.Windows.Forms.LinkLabel()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.set_sql_txt_EmailSmtpEmailBCC = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lnk_SmtpAdatok_gmail = New System.Windows.Forms.LinkLabel()
        Me.set_sql_chk_EmailSmtpSSLTLS = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.set_sql_nud_EmailSmtpPort = New System.Windows.Forms.NumericUpDown()
        Me.set_sql_txt_EmailSmtpEmail = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.set_sql_txt_EmailSmtpJelszo = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.set_sql_txt_EmailSmtpFelhasznalo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.set_sql_txt_EmailSmtpSzerver = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lnk_EmailJelszoLatható = New System.Windows.Forms.LinkLabel()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.lbl_BiztonsagiMentesKonyvtara = New System.Windows.Forms.Label()
        Me.set_reg_txt_BiztonsagiMentesKonyvtara = New System.Windows.Forms.TextBox()
        Me.set_reg_chk_NekeszuljonBiztonsagiMentes = New System.Windows.Forms.CheckBox()
        Me.lbl_CsakSqlSzerveren = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.grp_Raktar = New System.Windows.Forms.GroupBox()
        Me.pnl_Raktar = New System.Windows.Forms.Panel()
        Me.set_sql_chk_UjtetelLetrehozasakorKotelezoKeszletMegadas = New System.Windows.Forms.CheckBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.set_sql_chk_Foglalas_AutomataKirendeles = New System.Windows.Forms.CheckBox()
        Me.set_sql_nud_AutomataKeszletFoglalasHosszaNapokban = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.set_sql_rdo_Foglalas_CsakAzAlapertelmezettRaktarban = New System.Windows.Forms.RadioButton()
        Me.set_sql_rdo_Foglalas_NeLegyenAutomataFoglalas = New System.Windows.Forms.RadioButton()
        Me.set_sql_chk_LOTkezelese = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_RaktarKoziMozgasnalAzonaliKeszletTerheles = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_lejaratiDatumKezelese = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_RaktarbevetVegenBizonylatNyomtatasErtekkel = New System.Windows.Forms.CheckBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.set_sql_chk_RaktarBevetelezeskorMennyisegNullaLegyen = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_RaktarBevetelezeskorUtolsoBeszerzesiArFeklinalasa = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.set_sql_chk_RaktarFoglalasokatNeToroljeAutomatikusan = New System.Windows.Forms.CheckBox()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.grp_WebaruhazFul = New System.Windows.Forms.GroupBox()
        Me.grp_WebaruhazAPI = New System.Windows.Forms.GroupBox()
        Me.set_sql_txt_WebaruhazEgyeb_API = New System.Windows.Forms.TextBox()
        Me.lbl_WebaruhazEgyeb_API = New System.Windows.Forms.Label()
        Me.set_sql_chk_WebaruhazEgyeb = New System.Windows.Forms.CheckBox()
        Me.set_sql_txt_WebaruhazEgyeb_URL = New System.Windows.Forms.TextBox()
        Me.lbl_WebaruhazEgyeb_URL = New System.Windows.Forms.Label()
        Me.grp_UnasWebaruhazak = New System.Windows.Forms.GroupBox()
        Me.grd_Webaruhazak = New System.Windows.Forms.DataGridView()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.pnl_WebaruhazModulFunkciok = New System.Windows.Forms.Panel()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.set_sql_txt_WebaruhazShopRenter_ApiUrl = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.set_sql_txt_WebaruhazShopRenter_Jelszo = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.set_sql_txt_WebaruhazShopRenter_Felhasznalonev = New System.Windows.Forms.TextBox()
        Me.set_sql_rdo_WebaruhazShopRenter = New System.Windows.Forms.RadioButton()
        Me.set_sql_txt_WebaruhazEgyediAdatatvetelURL = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.set_sql_rdo_WebaruhazEgyedi = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.set_sql_rdo_WebaruhazUnas = New System.Windows.Forms.RadioButton()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.grp_EDI = New System.Windows.Forms.GroupBox()
        Me.set_sql_chk_Edi_FunkciokBekapcsolasa = New System.Windows.Forms.CheckBox()
        Me.tab_EdiSzolgaltato = New System.Windows.Forms.TabControl()
        Me.tp_EdiPort = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.set_sql_chk_EdiPortSslEnable = New System.Windows.Forms.CheckBox()
        Me.lbl_AdatFeladasXmlVerzio = New System.Windows.Forms.Label()
        Me.lnk_PtEdiportteszt = New System.Windows.Forms.LinkLabel()
        Me.set_sql_rdo_Edi_Ediport_valasztasa = New System.Windows.Forms.RadioButton()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.set_sql_txt_EdiSzerver = New System.Windows.Forms.TextBox()
        Me.lnk_EdiKapcsolatTesztelese = New System.Windows.Forms.LinkLabel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.set_sql_txt_EdiFelhasznalo = New System.Windows.Forms.TextBox()
        Me.set_sql_txt_EdiJelszo = New System.Windows.Forms.TextBox()
        Me.lnk_EdiportFtpJelszoMutat = New System.Windows.Forms.LinkLabel()
        Me.tp_EdiTel = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.set_sql_rdo_Edi_EdiTel_valasztasa = New System.Windows.Forms.RadioButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.tp_EdiFact = New System.Windows.Forms.TabPage()
        Me.set_sql_rdo_Edi_FACT_valasztasa = New System.Windows.Forms.RadioButton()
        Me.lnk_EdiWeben = New System.Windows.Forms.LinkLabel()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.grp_XmlExportBizonylatonkent = New System.Windows.Forms.GroupBox()
        Me.lbl_DolgozomExportXml = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.set_reg_txt_BizonylatKiallitasUtanXmlExportIde = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.lnk_EszamlaWebesJelszoBeallitasa = New System.Windows.Forms.LinkLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.set_sql_cmb_Eszamla_HitelesitoSzolgaltato = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txt_EszamlaMasolatUtvonal = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.grp_Virprint = New System.Windows.Forms.GroupBox()
        Me.txt_VanVirPrint = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.grp_ZaltaVan = New System.Windows.Forms.GroupBox()
        Me.lnk_Eszamla_KiszolgaloTeszt = New System.Windows.Forms.LinkLabel()
        Me.lnk_Eszamla_KiszolgaloJelszo_lathato = New System.Windows.Forms.LinkLabel()
        Me.lnk_EszamlaTesztFejlesztes = New System.Windows.Forms.LinkLabel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.set_sql_txt_Eszamla_KiszolgaloJelszo = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.set_sql_txt_Eszamla_KiszolgaloFelhasznalo = New System.Windows.Forms.TextBox()
        Me.set_sql_txt_Eszamla_KiszolgaloCime = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lnk_ElektronikusSzamlaInfokWeben = New System.Windows.Forms.LinkLabel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.set_sql_txt_DokumentumRogzitesekorKiseroVonalkodCimkeFejlece = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.set_sql_chk_EmailKuldeseIktataskor_FileokCsatolasa = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_EmailKuldeseIktataskorMasolatoknak = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_EmailKuldeseIktataskorUgyfelnek = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_IktatottDokumentumModositasaLehetseges = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_DokumentumRogzitesekorKotelezoFilecsatolas = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.set_sql_chk_EmailKuldeseIktataskorCimzettnek = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_BejovoSzamlakModulhozKotelezoFileCsatolas = New System.Windows.Forms.CheckBox()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.set_sql_chk_GyartasiUtasitasInditasakorKeszletenKellLennieBeepuloknek = New System.Windows.Forms.CheckBox()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.grp_PenztarGepEgyebek = New System.Windows.Forms.GroupBox()
        Me.grp_PenztarGepAutomatikusJelentes = New System.Windows.Forms.GroupBox()
        Me.lbl_AutomatikusPenztargepJelentes_EmailCim = New System.Windows.Forms.Label()
        Me.set_sql_txt_AutomatikusPenztargepJelentes_EmailCime = New System.Windows.Forms.TextBox()
        Me.grp_PenztargepVonalkodFormatum = New System.Windows.Forms.GroupBox()
        Me.grp_PenztargepUresGroupbox = New System.Windows.Forms.GroupBox()
        Me.set_sql_nud__VonalkodSulyHosszKarakter = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.grp_Penztargep = New System.Windows.Forms.GroupBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.grd_Penztargepek = New System.Windows.Forms.DataGridView()
        Me.tp_Szerviz = New System.Windows.Forms.TabPage()
        Me.grp_Szerviz = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjeleniteseBruttobanIs = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_SzervizbenMunkalapNeNyomtassonUgyfelAdatot = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_SzervizSzamlazasraOsszesitve = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_SzervizbenMunkalaponSorszamVonalkoddal = New System.Windows.Forms.CheckBox()
        Me.set_sql_nud_SzervizHibajegyenEnnyiUresSorAtvettTetelekhez = New System.Windows.Forms.NumericUpDown()
        Me.set_sql_chk_GepjarmuSzerviz = New System.Windows.Forms.CheckBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.set_sql_chk_GepjarmuSzerviz_KilometerKotelezo = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_GepjarmuSzerviz_UzemanyagSzintKotelezo = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_HibajegyletrehozasakorAzonnalHozzonLetreMunkalapotIs = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_GepjarmuSzerviz_MuszakiKotelezo = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_SzervizbenMunkalapraAtvettTelekListajaNyomtatasa = New System.Windows.Forms.CheckBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.set_sql_chk_Szerviz_VallalasiDijMegadasaKotelezo = New System.Windows.Forms.CheckBox()
        Me.set_sql_nud_SzervizVallalasiHataridoNapokban = New System.Windows.Forms.NumericUpDown()
        Me.set_sql_chk_SzervizhataridomegadasaKotelezo = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_SzervizbenMunkalapTerhelesMasikFelhasznaloval = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_MunkalapokonSzervizesModosithatArat = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_MunkalapGarosTeteleitSzamlaraNullaval = New System.Windows.Forms.CheckBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.set_sql_PenznemMegjelenitesTablazatCellaban = New System.Windows.Forms.CheckBox()
        Me.set_sql_LetiltottMenupontokElrejtese = New System.Windows.Forms.CheckBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.lbl_reg_cmb_MdiParentWindowState = New System.Windows.Forms.Label()
        Me.set_reg_cmb_MdiParentWindowState = New System.Windows.Forms.ComboBox()
        Me.pct_EszkozSavHattere = New System.Windows.Forms.PictureBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lnk_kepmentese = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.set_sql_rdo_HatterSzin = New System.Windows.Forms.RadioButton()
        Me.lnk_EgyediKepMegadasa = New System.Windows.Forms.LinkLabel()
        Me.set_sql_rdo_HatterEpulet = New System.Windows.Forms.RadioButton()
        Me.pct_Hatterkep = New System.Windows.Forms.PictureBox()
        Me.set_sql_rdo_HatterKavics = New System.Windows.Forms.RadioButton()
        Me.set_sql_rdo_HatterEgyedi = New System.Windows.Forms.RadioButton()
        Me.set_sql_rdo_HatterVirag = New System.Windows.Forms.RadioButton()
        Me.set_sql_rdo_HatterAlapertelmezett = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.pnl_FolyamatbanKeremVarjon = New System.Windows.Forms.Panel()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.lnk_EmailNaploMegtekintese = New System.Windows.Forms.LinkLabel()
        Me.Usr_Info_label1 = New most.usr_Info_label()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.set_sql_pct_SzinCimkekEsAdatok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.set_sql_pct_SzinVonalak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.set_sql_pct_SzinHatter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.set_sql_nud_ArresMinimumFigyelese, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox24.SuspendLayout()
        CType(Me.pct_Gs1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.grp_AutomatikusMuveletekProgramIndulasakor.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.grp_Telefon.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        CType(Me.pct_PosPrinter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.set_sql_nud_MennyisegTizedeseinekSzama, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.set_sql_nud_EgysegarTizedeseinekSzama, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.grp_SmsKuldesBeallitasa.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.set_sql_nud_EmailSmtpPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.grp_Raktar.SuspendLayout()
        Me.pnl_Raktar.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        CType(Me.set_sql_nud_AutomataKeszletFoglalasHosszaNapokban, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        Me.grp_WebaruhazFul.SuspendLayout()
        Me.grp_WebaruhazAPI.SuspendLayout()
        Me.grp_UnasWebaruhazak.SuspendLayout()
        CType(Me.grd_Webaruhazak, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_WebaruhazModulFunkciok.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.grp_EDI.SuspendLayout()
        Me.tab_EdiSzolgaltato.SuspendLayout()
        Me.tp_EdiPort.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_EdiTel.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_EdiFact.SuspendLayout()
        Me.grp_XmlExportBizonylatonkent.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grp_Virprint.SuspendLayout()
        Me.grp_ZaltaVan.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.grp_PenztarGepEgyebek.SuspendLayout()
        Me.grp_PenztarGepAutomatikusJelentes.SuspendLayout()
        Me.grp_PenztargepVonalkodFormatum.SuspendLayout()
        CType(Me.set_sql_nud__VonalkodSulyHosszKarakter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Penztargep.SuspendLayout()
        CType(Me.grd_Penztargepek, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_Szerviz.SuspendLayout()
        Me.grp_Szerviz.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.set_sql_nud_SzervizHibajegyenEnnyiUresSorAtvettTetelekhez, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.set_sql_nud_SzervizVallalasiHataridoNapokban, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.pct_EszkozSavHattere, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_Hatterkep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_FolyamatbanKeremVarjon.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(906, 955)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 3
        Me.cmd_Megsem.Text = "Mégsem"
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Ablak eldobása a beállítások mentése nélkül.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(1042, 955)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 4
        Me.cmd_Rendben.Text = "Rendben"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Beállítások mentése.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.Location = New System.Drawing.Point(813, 24)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(56, 16)
        Me.LinkLabel1.TabIndex = 16
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Próba"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.LinkLabel1, "Üres tesztlap nyomtatása a kiválasztott nyomtatón és tálcán.")
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel2.Location = New System.Drawing.Point(813, 23)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(56, 16)
        Me.LinkLabel2.TabIndex = 18
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Próba"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.LinkLabel2, "Üres tesztlap nyomtatása a kiválasztott nyomtatón és tálcán.")
        '
        'LinkLabel4
        '
        Me.LinkLabel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel4.Location = New System.Drawing.Point(813, 24)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(56, 16)
        Me.LinkLabel4.TabIndex = 20
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Próba"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.LinkLabel4, "Üres tesztlap nyomtatása a kiválasztott nyomtatón és tálcán.")
        '
        'lnk_SmtpEllenorzes
        '
        Me.lnk_SmtpEllenorzes.AutoSize = True
        Me.lnk_SmtpEllenorzes.Location = New System.Drawing.Point(16, 376)
        Me.lnk_SmtpEllenorzes.Name = "lnk_SmtpEllenorzes"
        Me.lnk_SmtpEllenorzes.Size = New System.Drawing.Size(148, 13)
        Me.lnk_SmtpEllenorzes.TabIndex = 11
        Me.lnk_SmtpEllenorzes.TabStop = True
        Me.lnk_SmtpEllenorzes.Text = "SMTP beállítások ellenőrzése"
        Me.ToolTip1.SetToolTip(Me.lnk_SmtpEllenorzes, "Beállítások ellenőrzése.")
        '
        'lnk_KonyvtarNyitasa
        '
        Me.lnk_KonyvtarNyitasa.AutoSize = True
        Me.lnk_KonyvtarNyitasa.Location = New System.Drawing.Point(128, 96)
        Me.lnk_KonyvtarNyitasa.Name = "lnk_KonyvtarNyitasa"
        Me.lnk_KonyvtarNyitasa.Size = New System.Drawing.Size(65, 13)
        Me.lnk_KonyvtarNyitasa.TabIndex = 7
        Me.lnk_KonyvtarNyitasa.TabStop = True
        Me.lnk_KonyvtarNyitasa.Text = "Megtekintés"
        Me.ToolTip1.SetToolTip(Me.lnk_KonyvtarNyitasa, "beállított könyvtár tartalmának megtekintése")
        '
        'lnk_Dirselect
        '
        Me.lnk_Dirselect.AutoSize = True
        Me.lnk_Dirselect.Location = New System.Drawing.Point(16, 96)
        Me.lnk_Dirselect.Name = "lnk_Dirselect"
        Me.lnk_Dirselect.Size = New System.Drawing.Size(110, 13)
        Me.lnk_Dirselect.TabIndex = 5
        Me.lnk_Dirselect.TabStop = True
        Me.lnk_Dirselect.Text = "Könyvtár kiválasztása"
        Me.ToolTip1.SetToolTip(Me.lnk_Dirselect, "Másik célkönyvtár kiválasztása a biztonsági mentésekhez.")
        '
        'lnk_Webaruhaz_EgyediDokumentacio
        '
        Me.lnk_Webaruhaz_EgyediDokumentacio.AutoSize = True
        Me.lnk_Webaruhaz_EgyediDokumentacio.Location = New System.Drawing.Point(40, 208)
        Me.lnk_Webaruhaz_EgyediDokumentacio.Name = "lnk_Webaruhaz_EgyediDokumentacio"
        Me.lnk_Webaruhaz_EgyediDokumentacio.Size = New System.Drawing.Size(76, 13)
        Me.lnk_Webaruhaz_EgyediDokumentacio.TabIndex = 9
        Me.lnk_Webaruhaz_EgyediDokumentacio.TabStop = True
        Me.lnk_Webaruhaz_EgyediDokumentacio.Text = "Dokumentáció"
        Me.ToolTip1.SetToolTip(Me.lnk_Webaruhaz_EgyediDokumentacio, "Az adatátvétellel kapcsolatos dokumentáció megnyitása.")
        '
        'lnk_UnasApiBeallitasok
        '
        Me.lnk_UnasApiBeallitasok.AutoSize = True
        Me.lnk_UnasApiBeallitasok.Location = New System.Drawing.Point(8, 160)
        Me.lnk_UnasApiBeallitasok.Name = "lnk_UnasApiBeallitasok"
        Me.lnk_UnasApiBeallitasok.Size = New System.Drawing.Size(204, 13)
        Me.lnk_UnasApiBeallitasok.TabIndex = 0
        Me.lnk_UnasApiBeallitasok.TabStop = True
        Me.lnk_UnasApiBeallitasok.Text = "Szükséges beállítások az UNAS felületén"
        Me.ToolTip1.SetToolTip(Me.lnk_UnasApiBeallitasok, "Az UNAS kapcsolódó felületének megnyitása ahonnét a fenti adatok beszerezhetőek.")
        '
        'lnk_EmlekeztetoLeirasa
        '
        Me.lnk_EmlekeztetoLeirasa.AutoSize = True
        Me.lnk_EmlekeztetoLeirasa.Location = New System.Drawing.Point(32, 120)
        Me.lnk_EmlekeztetoLeirasa.Name = "lnk_EmlekeztetoLeirasa"
        Me.lnk_EmlekeztetoLeirasa.Size = New System.Drawing.Size(100, 13)
        Me.lnk_EmlekeztetoLeirasa.TabIndex = 6
        Me.lnk_EmlekeztetoLeirasa.TabStop = True
        Me.lnk_EmlekeztetoLeirasa.Text = "Emlékeztető leírása"
        Me.ToolTip1.SetToolTip(Me.lnk_EmlekeztetoLeirasa, "További információk a weben.")
        '
        'lnk_EszamlaMasolatokHelye_Megtekintes
        '
        Me.lnk_EszamlaMasolatokHelye_Megtekintes.AutoSize = True
        Me.lnk_EszamlaMasolatokHelye_Megtekintes.Location = New System.Drawing.Point(128, 160)
        Me.lnk_EszamlaMasolatokHelye_Megtekintes.Name = "lnk_EszamlaMasolatokHelye_Megtekintes"
        Me.lnk_EszamlaMasolatokHelye_Megtekintes.Size = New System.Drawing.Size(65, 13)
        Me.lnk_EszamlaMasolatokHelye_Megtekintes.TabIndex = 11
        Me.lnk_EszamlaMasolatokHelye_Megtekintes.TabStop = True
        Me.lnk_EszamlaMasolatokHelye_Megtekintes.Text = "Megtekintés"
        Me.ToolTip1.SetToolTip(Me.lnk_EszamlaMasolatokHelye_Megtekintes, "beállított könyvtár tartalmának megtekintése")
        '
        'lnk_EszamlaMasolatokHelye
        '
        Me.lnk_EszamlaMasolatokHelye.AutoSize = True
        Me.lnk_EszamlaMasolatokHelye.Location = New System.Drawing.Point(16, 160)
        Me.lnk_EszamlaMasolatokHelye.Name = "lnk_EszamlaMasolatokHelye"
        Me.lnk_EszamlaMasolatokHelye.Size = New System.Drawing.Size(110, 13)
        Me.lnk_EszamlaMasolatokHelye.TabIndex = 10
        Me.lnk_EszamlaMasolatokHelye.TabStop = True
        Me.lnk_EszamlaMasolatokHelye.Text = "Könyvtár kiválasztása"
        Me.ToolTip1.SetToolTip(Me.lnk_EszamlaMasolatokHelye, "Másik célkönyvtár kiválasztása a biztonsági mentésekhez.")
        '
        'set_sql_pct_SzinCimkekEsAdatok
        '
        Me.set_sql_pct_SzinCimkekEsAdatok.BackColor = System.Drawing.Color.Black
        Me.set_sql_pct_SzinCimkekEsAdatok.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.set_sql_pct_SzinCimkekEsAdatok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.set_sql_pct_SzinCimkekEsAdatok.Location = New System.Drawing.Point(152, 32)
        Me.set_sql_pct_SzinCimkekEsAdatok.Name = "set_sql_pct_SzinCimkekEsAdatok"
        Me.set_sql_pct_SzinCimkekEsAdatok.Size = New System.Drawing.Size(16, 16)
        Me.set_sql_pct_SzinCimkekEsAdatok.TabIndex = 1
        Me.set_sql_pct_SzinCimkekEsAdatok.TabStop = False
        Me.ToolTip1.SetToolTip(Me.set_sql_pct_SzinCimkekEsAdatok, "Kattintson ide a változtatáshoz!")
        '
        'set_sql_pct_SzinVonalak
        '
        Me.set_sql_pct_SzinVonalak.BackColor = System.Drawing.Color.DarkGray
        Me.set_sql_pct_SzinVonalak.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.set_sql_pct_SzinVonalak.Cursor = System.Windows.Forms.Cursors.Hand
        Me.set_sql_pct_SzinVonalak.Location = New System.Drawing.Point(152, 56)
        Me.set_sql_pct_SzinVonalak.Name = "set_sql_pct_SzinVonalak"
        Me.set_sql_pct_SzinVonalak.Size = New System.Drawing.Size(16, 16)
        Me.set_sql_pct_SzinVonalak.TabIndex = 5
        Me.set_sql_pct_SzinVonalak.TabStop = False
        Me.ToolTip1.SetToolTip(Me.set_sql_pct_SzinVonalak, "Kattintson ide a változtatáshoz!")
        '
        'set_sql_pct_SzinHatter
        '
        Me.set_sql_pct_SzinHatter.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.set_sql_pct_SzinHatter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.set_sql_pct_SzinHatter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.set_sql_pct_SzinHatter.Location = New System.Drawing.Point(152, 80)
        Me.set_sql_pct_SzinHatter.Name = "set_sql_pct_SzinHatter"
        Me.set_sql_pct_SzinHatter.Size = New System.Drawing.Size(16, 16)
        Me.set_sql_pct_SzinHatter.TabIndex = 7
        Me.set_sql_pct_SzinHatter.TabStop = False
        Me.ToolTip1.SetToolTip(Me.set_sql_pct_SzinHatter, "Kattintson ide a változtatáshoz!")
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Location = New System.Drawing.Point(24, 64)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(110, 13)
        Me.LinkLabel6.TabIndex = 6
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "Könyvtár kiválasztása"
        Me.ToolTip1.SetToolTip(Me.LinkLabel6, "Másik célkönyvtár kiválasztása a biztonsági mentésekhez.")
        '
        'lnk_OsszesBizonylatExportalasaXmlbe
        '
        Me.lnk_OsszesBizonylatExportalasaXmlbe.AutoSize = True
        Me.lnk_OsszesBizonylatExportalasaXmlbe.Location = New System.Drawing.Point(352, 24)
        Me.lnk_OsszesBizonylatExportalasaXmlbe.Name = "lnk_OsszesBizonylatExportalasaXmlbe"
        Me.lnk_OsszesBizonylatExportalasaXmlbe.Size = New System.Drawing.Size(73, 13)
        Me.lnk_OsszesBizonylatExportalasaXmlbe.TabIndex = 8
        Me.lnk_OsszesBizonylatExportalasaXmlbe.TabStop = True
        Me.lnk_OsszesBizonylatExportalasaXmlbe.Text = "Összes export"
        Me.ToolTip1.SetToolTip(Me.lnk_OsszesBizonylatExportalasaXmlbe, "Az összes bizonylat kiexportálása XML fájlba.")
        '
        'lnk_PenztargepTorles
        '
        Me.lnk_PenztargepTorles.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_PenztargepTorles.AutoSize = True
        Me.lnk_PenztargepTorles.Location = New System.Drawing.Point(1039, 204)
        Me.lnk_PenztargepTorles.Name = "lnk_PenztargepTorles"
        Me.lnk_PenztargepTorles.Size = New System.Drawing.Size(57, 13)
        Me.lnk_PenztargepTorles.TabIndex = 4
        Me.lnk_PenztargepTorles.TabStop = True
        Me.lnk_PenztargepTorles.Text = "Eltávolítás"
        Me.ToolTip1.SetToolTip(Me.lnk_PenztargepTorles, "Pénztárgép eltávolítása a rendszerből.")
        '
        'lnk_PenztargepModositas
        '
        Me.lnk_PenztargepModositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_PenztargepModositas.AutoSize = True
        Me.lnk_PenztargepModositas.Location = New System.Drawing.Point(983, 204)
        Me.lnk_PenztargepModositas.Name = "lnk_PenztargepModositas"
        Me.lnk_PenztargepModositas.Size = New System.Drawing.Size(57, 13)
        Me.lnk_PenztargepModositas.TabIndex = 3
        Me.lnk_PenztargepModositas.TabStop = True
        Me.lnk_PenztargepModositas.Text = "Módosítás"
        Me.ToolTip1.SetToolTip(Me.lnk_PenztargepModositas, "Pénztárgép beállításainak módosítása.")
        '
        'lnk_PenztargepUj
        '
        Me.lnk_PenztargepUj.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_PenztargepUj.AutoSize = True
        Me.lnk_PenztargepUj.Location = New System.Drawing.Point(911, 204)
        Me.lnk_PenztargepUj.Name = "lnk_PenztargepUj"
        Me.lnk_PenztargepUj.Size = New System.Drawing.Size(73, 13)
        Me.lnk_PenztargepUj.TabIndex = 2
        Me.lnk_PenztargepUj.TabStop = True
        Me.lnk_PenztargepUj.Text = "Új pénztárgép"
        Me.ToolTip1.SetToolTip(Me.lnk_PenztargepUj, "Új pénztárgép csatlakoztatása a szoftverhez.")
        '
        'set_sql_chk_TetelModositasaKeszBizonylatonMegengedett
        '
        Me.set_sql_chk_TetelModositasaKeszBizonylatonMegengedett.AutoSize = True
        Me.set_sql_chk_TetelModositasaKeszBizonylatonMegengedett.Location = New System.Drawing.Point(16, 168)
        Me.set_sql_chk_TetelModositasaKeszBizonylatonMegengedett.Name = "set_sql_chk_TetelModositasaKeszBizonylatonMegengedett"
        Me.set_sql_chk_TetelModositasaKeszBizonylatonMegengedett.Size = New System.Drawing.Size(284, 17)
        Me.set_sql_chk_TetelModositasaKeszBizonylatonMegengedett.TabIndex = 3
        Me.set_sql_chk_TetelModositasaKeszBizonylatonMegengedett.Text = "Kész bizonylatokon a tételek módosítása megengedett"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_TetelModositasaKeszBizonylatonMegengedett, "Számla kivételével minden kész bizonylat módosítható, a módosított tételek *-al k" & _
        "erülnek nyomtatásra.")
        Me.set_sql_chk_TetelModositasaKeszBizonylatonMegengedett.UseVisualStyleBackColor = True
        '
        'set_sql_chk_IFA_bekapcsolva
        '
        Me.set_sql_chk_IFA_bekapcsolva.AutoSize = True
        Me.set_sql_chk_IFA_bekapcsolva.Location = New System.Drawing.Point(16, 32)
        Me.set_sql_chk_IFA_bekapcsolva.Name = "set_sql_chk_IFA_bekapcsolva"
        Me.set_sql_chk_IFA_bekapcsolva.Size = New System.Drawing.Size(186, 17)
        Me.set_sql_chk_IFA_bekapcsolva.TabIndex = 1
        Me.set_sql_chk_IFA_bekapcsolva.Text = "Idegenforgalmi adó kezelése (IFA)"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_IFA_bekapcsolva, "Számla írásakor a beállított tételekhez kiszámítja az IFA mértékét.")
        Me.set_sql_chk_IFA_bekapcsolva.UseVisualStyleBackColor = True
        '
        'lnk_EdiKodMiEz
        '
        Me.lnk_EdiKodMiEz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_EdiKodMiEz.AutoSize = True
        Me.lnk_EdiKodMiEz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnk_EdiKodMiEz.Location = New System.Drawing.Point(643, 32)
        Me.lnk_EdiKodMiEz.Name = "lnk_EdiKodMiEz"
        Me.lnk_EdiKodMiEz.Size = New System.Drawing.Size(38, 13)
        Me.lnk_EdiKodMiEz.TabIndex = 40
        Me.lnk_EdiKodMiEz.TabStop = True
        Me.lnk_EdiKodMiEz.Text = "Mi ez?"
        Me.ToolTip1.SetToolTip(Me.lnk_EdiKodMiEz, "További információ az IFA (idegenforgalmi adó) számlázással kapcsolatban a weben.")
        '
        'lnk_POSteszt
        '
        Me.lnk_POSteszt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_POSteszt.Enabled = False
        Me.lnk_POSteszt.Location = New System.Drawing.Point(681, 65)
        Me.lnk_POSteszt.Name = "lnk_POSteszt"
        Me.lnk_POSteszt.Size = New System.Drawing.Size(56, 16)
        Me.lnk_POSteszt.TabIndex = 21
        Me.lnk_POSteszt.TabStop = True
        Me.lnk_POSteszt.Text = "Próba"
        Me.lnk_POSteszt.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lnk_POSteszt, "Tesztlap nyomtatása a kiválasztott nyomtatón és tálcán.")
        '
        'set_sql_cmb_SulyMertekegysegNeve
        '
        Me.set_sql_cmb_SulyMertekegysegNeve.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_sql_cmb_SulyMertekegysegNeve.FormattingEnabled = True
        Me.set_sql_cmb_SulyMertekegysegNeve.Location = New System.Drawing.Point(16, 120)
        Me.set_sql_cmb_SulyMertekegysegNeve.Name = "set_sql_cmb_SulyMertekegysegNeve"
        Me.set_sql_cmb_SulyMertekegysegNeve.Size = New System.Drawing.Size(136, 21)
        Me.set_sql_cmb_SulyMertekegysegNeve.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.set_sql_cmb_SulyMertekegysegNeve, "Összes súlyok mértékegysége")
        '
        'set_sql_chk_SulyMertekegyseg
        '
        Me.set_sql_chk_SulyMertekegyseg.AutoSize = True
        Me.set_sql_chk_SulyMertekegyseg.Location = New System.Drawing.Point(16, 104)
        Me.set_sql_chk_SulyMertekegyseg.Name = "set_sql_chk_SulyMertekegyseg"
        Me.set_sql_chk_SulyMertekegyseg.Size = New System.Drawing.Size(118, 17)
        Me.set_sql_chk_SulyMertekegyseg.TabIndex = 9
        Me.set_sql_chk_SulyMertekegyseg.Text = "Súly mértékegység:"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_SulyMertekegyseg, "Összes súlyok számolásának bekapcsolása.")
        Me.set_sql_chk_SulyMertekegyseg.UseVisualStyleBackColor = True
        '
        'set_sql_cmb_IktatasMaximalisFileMeretMb
        '
        Me.set_sql_cmb_IktatasMaximalisFileMeretMb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_sql_cmb_IktatasMaximalisFileMeretMb.FormattingEnabled = True
        Me.set_sql_cmb_IktatasMaximalisFileMeretMb.Items.AddRange(New Object() {"16", "32", "64", "128", "256", "512", "1024"})
        Me.set_sql_cmb_IktatasMaximalisFileMeretMb.Location = New System.Drawing.Point(19, 356)
        Me.set_sql_cmb_IktatasMaximalisFileMeretMb.Name = "set_sql_cmb_IktatasMaximalisFileMeretMb"
        Me.set_sql_cmb_IktatasMaximalisFileMeretMb.Size = New System.Drawing.Size(136, 21)
        Me.set_sql_cmb_IktatasMaximalisFileMeretMb.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.set_sql_cmb_IktatasMaximalisFileMeretMb, "Célszerű a fájlok méretét csak az indokolt mértékben engedélyezni.")
        '
        'set_sql_chk_BizonylatKiallitasUtanXmlExportIde_Cegenkent
        '
        Me.set_sql_chk_BizonylatKiallitasUtanXmlExportIde_Cegenkent.AutoSize = True
        Me.set_sql_chk_BizonylatKiallitasUtanXmlExportIde_Cegenkent.Location = New System.Drawing.Point(24, 88)
        Me.set_sql_chk_BizonylatKiallitasUtanXmlExportIde_Cegenkent.Name = "set_sql_chk_BizonylatKiallitasUtanXmlExportIde_Cegenkent"
        Me.set_sql_chk_BizonylatKiallitasUtanXmlExportIde_Cegenkent.Size = New System.Drawing.Size(174, 17)
        Me.set_sql_chk_BizonylatKiallitasUtanXmlExportIde_Cegenkent.TabIndex = 10
        Me.set_sql_chk_BizonylatKiallitasUtanXmlExportIde_Cegenkent.Text = "Cégenként külön almappákban"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_BizonylatKiallitasUtanXmlExportIde_Cegenkent, "A fent megadott könyvtár alatt hozzon létre a program cégenként alkönyvtárakat.")
        Me.set_sql_chk_BizonylatKiallitasUtanXmlExportIde_Cegenkent.UseVisualStyleBackColor = True
        '
        'set_sql_nud_ArresMinimumFigyelese
        '
        Me.set_sql_nud_ArresMinimumFigyelese.Location = New System.Drawing.Point(16, 136)
        Me.set_sql_nud_ArresMinimumFigyelese.Name = "set_sql_nud_ArresMinimumFigyelese"
        Me.set_sql_nud_ArresMinimumFigyelese.Size = New System.Drawing.Size(112, 20)
        Me.set_sql_nud_ArresMinimumFigyelese.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.set_sql_nud_ArresMinimumFigyelese, "Ha az eladási ár ennyi százaléknál kevesebb, akkor figyelmeztessen.")
        '
        'set_sql_chk_VonalkodAutomataGeneralasa
        '
        Me.set_sql_chk_VonalkodAutomataGeneralasa.AutoSize = True
        Me.set_sql_chk_VonalkodAutomataGeneralasa.Location = New System.Drawing.Point(152, 48)
        Me.set_sql_chk_VonalkodAutomataGeneralasa.Name = "set_sql_chk_VonalkodAutomataGeneralasa"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub
End Class
