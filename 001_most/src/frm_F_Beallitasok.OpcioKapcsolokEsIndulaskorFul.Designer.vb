Partial Class frm_F_Beallitasok
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_F_Beallitasok))
        Me.set_sql_chk_VonalkodAutomataGeneralasa.Size = New System.Drawing.Size(200, 17)
        Me.set_sql_chk_VonalkodAutomataGeneralasa.TabIndex = 2
        Me.set_sql_chk_VonalkodAutomataGeneralasa.Text = "Ha nincs vonalkód, akkor generáljon"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_VonalkodAutomataGeneralasa, "Az üres vonalkódmezőket a program kitölti egyedi értékekkel.")
        Me.set_sql_chk_VonalkodAutomataGeneralasa.UseVisualStyleBackColor = True
        Me.set_sql_chk_EmailKikapcsolva.AutoSize = True
        Me.set_sql_chk_EmailKikapcsolva.Location = New System.Drawing.Point(16, 408)
        Me.set_sql_chk_EmailKikapcsolva.Name = "set_sql_chk_EmailKikapcsolva"
        Me.set_sql_chk_EmailKikapcsolva.Size = New System.Drawing.Size(152, 17)
        Me.set_sql_chk_EmailKikapcsolva.TabIndex = 17
        Me.set_sql_chk_EmailKikapcsolva.Text = "Email funkciók teljes tiltása"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_EmailKikapcsolva, "Bejelölése esetén nem küld ki semmilyen emailt.")
        Me.set_sql_chk_EmailKikapcsolva.UseVisualStyleBackColor = True
        Me.set_sql_chk_CikkszamAutomataGeneralasa.AutoSize = True
        Me.set_sql_chk_CikkszamAutomataGeneralasa.Location = New System.Drawing.Point(152, 72)
        Me.set_sql_chk_CikkszamAutomataGeneralasa.Name = "set_sql_chk_CikkszamAutomataGeneralasa"
        Me.set_sql_chk_CikkszamAutomataGeneralasa.Size = New System.Drawing.Size(200, 17)
        Me.set_sql_chk_CikkszamAutomataGeneralasa.TabIndex = 4
        Me.set_sql_chk_CikkszamAutomataGeneralasa.Text = "Ha nincs cikkszám, akkor generáljon"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_CikkszamAutomataGeneralasa, "Az üres vonalkódmezőket a program kitölti egyedi értékekkel.")
        Me.set_sql_chk_CikkszamAutomataGeneralasa.UseVisualStyleBackColor = True
        Me.set_sql_chk_SzervizLaponHibaLeirasaKiemeltMeretbenNyomtatva.AutoSize = True
        Me.set_sql_chk_SzervizLaponHibaLeirasaKiemeltMeretbenNyomtatva.Location = New System.Drawing.Point(16, 564)
        Me.set_sql_chk_SzervizLaponHibaLeirasaKiemeltMeretbenNyomtatva.Name = "set_sql_chk_SzervizLaponHibaLeirasaKiemeltMeretbenNyomtatva"
        Me.set_sql_chk_SzervizLaponHibaLeirasaKiemeltMeretbenNyomtatva.Size = New System.Drawing.Size(410, 17)
        Me.set_sql_chk_SzervizLaponHibaLeirasaKiemeltMeretbenNyomtatva.TabIndex = 18
        Me.set_sql_chk_SzervizLaponHibaLeirasaKiemeltMeretbenNyomtatva.Text = "Szervizlapokon a feljegyzés, hiba leírása kiemelt betűméretben legyen nyomtatva."
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_SzervizLaponHibaLeirasaKiemeltMeretbenNyomtatva, "Hibafelvételi lapon és munkalapon a nyomtatás megnövelt betűméretben történjen.")
        Me.set_sql_chk_SzervizLaponHibaLeirasaKiemeltMeretbenNyomtatva.UseVisualStyleBackColor = True
        Me.set_sql_chk_EgySzamlaraCsakEgyHibajegykerulhet.AutoSize = True
        Me.set_sql_chk_EgySzamlaraCsakEgyHibajegykerulhet.Location = New System.Drawing.Point(16, 663)
        Me.set_sql_chk_EgySzamlaraCsakEgyHibajegykerulhet.Name = "set_sql_chk_EgySzamlaraCsakEgyHibajegykerulhet"
        Me.set_sql_chk_EgySzamlaraCsakEgyHibajegykerulhet.Size = New System.Drawing.Size(198, 17)
        Me.set_sql_chk_EgySzamlaraCsakEgyHibajegykerulhet.TabIndex = 24
        Me.set_sql_chk_EgySzamlaraCsakEgyHibajegykerulhet.Text = "Egy munkalapból egy számla készül."
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_EgySzamlaraCsakEgyHibajegykerulhet, "Nem lehet összevont számlát csinálni több munkalapból.")
        Me.set_sql_chk_EgySzamlaraCsakEgyHibajegykerulhet.UseVisualStyleBackColor = True
        Me.set_sql_chk_CikkszamKozepebenIsKeressen.AutoSize = True
        Me.set_sql_chk_CikkszamKozepebenIsKeressen.Location = New System.Drawing.Point(16, 96)
        Me.set_sql_chk_CikkszamKozepebenIsKeressen.Name = "set_sql_chk_CikkszamKozepebenIsKeressen"
        Me.set_sql_chk_CikkszamKozepebenIsKeressen.Size = New System.Drawing.Size(287, 17)
        Me.set_sql_chk_CikkszamKozepebenIsKeressen.TabIndex = 5
        Me.set_sql_chk_CikkszamKozepebenIsKeressen.Text = "Táblázatban kereséskor cikkszám közepén is keressen"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_CikkszamKozepebenIsKeressen, "Ha a cikszám értéke 12345678, akkor az 567 beírásakor is megtalálja.")
        Me.set_sql_chk_CikkszamKozepebenIsKeressen.UseVisualStyleBackColor = True
        Me.set_sql_txt_AutomatikusPenztargepJelentes_TranzakciokTorlese.AutoSize = True
        Me.set_sql_txt_AutomatikusPenztargepJelentes_TranzakciokTorlese.Enabled = False
        Me.set_sql_txt_AutomatikusPenztargepJelentes_TranzakciokTorlese.Location = New System.Drawing.Point(16, 96)
        Me.set_sql_txt_AutomatikusPenztargepJelentes_TranzakciokTorlese.Name = "set_sql_txt_AutomatikusPenztargepJelentes_TranzakciokTorlese"
        Me.set_sql_txt_AutomatikusPenztargepJelentes_TranzakciokTorlese.Size = New System.Drawing.Size(221, 17)
        Me.set_sql_txt_AutomatikusPenztargepJelentes_TranzakciokTorlese.TabIndex = 3
        Me.set_sql_txt_AutomatikusPenztargepJelentes_TranzakciokTorlese.Text = "Jelentésben elküldött tranzakciók törlése."
        Me.ToolTip1.SetToolTip(Me.set_sql_txt_AutomatikusPenztargepJelentes_TranzakciokTorlese, "A feleslegesen tárolt tranzakciók törlésre kerülnek.")
        Me.set_sql_txt_AutomatikusPenztargepJelentes_TranzakciokTorlese.UseVisualStyleBackColor = True
        Me.GroupBox24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox24.Controls.Add(Me.set_sql_chk_NETA_kedvezmeny_netaval_csokkentett_egysegarra)
        Me.GroupBox24.Controls.Add(Me.set_sql_chk_NETA_bekapcsolva)
        Me.GroupBox24.Location = New System.Drawing.Point(16, 1146)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(706, 92)
        Me.GroupBox24.TabIndex = 13
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "NETA"
        Me.ToolTip1.SetToolTip(Me.GroupBox24, "Bekapcsolása esetén NETA-val kapcsolatos kimutatások, adatkezelések végezhetők.")
        Me.set_sql_chk_NETA_kedvezmeny_netaval_csokkentett_egysegarra.AutoSize = True
        Me.set_sql_chk_NETA_kedvezmeny_netaval_csokkentett_egysegarra.Enabled = False
        Me.set_sql_chk_NETA_kedvezmeny_netaval_csokkentett_egysegarra.Location = New System.Drawing.Point(16, 56)
        Me.set_sql_chk_NETA_kedvezmeny_netaval_csokkentett_egysegarra.Name = "set_sql_chk_NETA_kedvezmeny_netaval_csokkentett_egysegarra"
        Me.set_sql_chk_NETA_kedvezmeny_netaval_csokkentett_egysegarra.Size = New System.Drawing.Size(355, 17)
        Me.set_sql_chk_NETA_kedvezmeny_netaval_csokkentett_egysegarra.TabIndex = 2
        Me.set_sql_chk_NETA_kedvezmeny_netaval_csokkentett_egysegarra.Text = "Vevői kedvezményt csak a netával csökkentett egységárra számoljon"
        Me.set_sql_chk_NETA_kedvezmeny_netaval_csokkentett_egysegarra.UseVisualStyleBackColor = True
        Me.set_sql_chk_NETA_bekapcsolva.AutoSize = True
        Me.set_sql_chk_NETA_bekapcsolva.Location = New System.Drawing.Point(16, 32)
        Me.set_sql_chk_NETA_bekapcsolva.Name = "set_sql_chk_NETA_bekapcsolva"
        Me.set_sql_chk_NETA_bekapcsolva.Size = New System.Drawing.Size(239, 17)
        Me.set_sql_chk_NETA_bekapcsolva.TabIndex = 1
        Me.set_sql_chk_NETA_bekapcsolva.Text = "Népegészségügyi termékadó funkció (NETA)"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_NETA_bekapcsolva, "Számla írásakor a beállított tételekhez kiszámítja a NETA mértékét.")
        Me.set_sql_chk_NETA_bekapcsolva.UseVisualStyleBackColor = True
        Me.lnk_WebaruhazEgyebTeszt.AutoSize = True
        Me.lnk_WebaruhazEgyebTeszt.Location = New System.Drawing.Point(40, 152)
        Me.lnk_WebaruhazEgyebTeszt.Name = "lnk_WebaruhazEgyebTeszt"
        Me.lnk_WebaruhazEgyebTeszt.Size = New System.Drawing.Size(107, 13)
        Me.lnk_WebaruhazEgyebTeszt.TabIndex = 35
        Me.lnk_WebaruhazEgyebTeszt.TabStop = True
        Me.lnk_WebaruhazEgyebTeszt.Text = "Kapcsolat tesztelése."
        Me.ToolTip1.SetToolTip(Me.lnk_WebaruhazEgyebTeszt, "Beállítások ellenőrzése mentés nélkül.")
        Me.set_sql_chk_RaktarFoglalasKiajanlottArAlapbolNullaLegyen.AutoSize = True
        Me.set_sql_chk_RaktarFoglalasKiajanlottArAlapbolNullaLegyen.Location = New System.Drawing.Point(16, 225)
        Me.set_sql_chk_RaktarFoglalasKiajanlottArAlapbolNullaLegyen.Name = "set_sql_chk_RaktarFoglalasKiajanlottArAlapbolNullaLegyen"
        Me.set_sql_chk_RaktarFoglalasKiajanlottArAlapbolNullaLegyen.Size = New System.Drawing.Size(220, 17)
        Me.set_sql_chk_RaktarFoglalasKiajanlottArAlapbolNullaLegyen.TabIndex = 13
        Me.set_sql_chk_RaktarFoglalasKiajanlottArAlapbolNullaLegyen.Text = "Foglaláskor kiajánlott ár alapból 0 legyen."
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_RaktarFoglalasKiajanlottArAlapbolNullaLegyen, "Készlet listában foglalás/rendelés esetén ne adja fel az ügyfélre beállított árat.")
        Me.set_sql_chk_RaktarFoglalasKiajanlottArAlapbolNullaLegyen.UseVisualStyleBackColor = True
        Me.set_sql_chk_EszamlaLegyenAlapertelmezes.AutoSize = True
        Me.set_sql_chk_EszamlaLegyenAlapertelmezes.Location = New System.Drawing.Point(16, 72)
        Me.set_sql_chk_EszamlaLegyenAlapertelmezes.Name = "set_sql_chk_EszamlaLegyenAlapertelmezes"
        Me.set_sql_chk_EszamlaLegyenAlapertelmezes.Size = New System.Drawing.Size(186, 17)
        Me.set_sql_chk_EszamlaLegyenAlapertelmezes.TabIndex = 17
        Me.set_sql_chk_EszamlaLegyenAlapertelmezes.Text = "Alapértelmezés legyen az eszámla"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_EszamlaLegyenAlapertelmezes, "Ha a kiállított számlák többsége eszámla lesz vagy ez a szándék.")
        Me.set_sql_chk_EszamlaLegyenAlapertelmezes.UseVisualStyleBackColor = True
        Me.set_sql_rdo_EszamlaCsatolva.AutoSize = True
        Me.set_sql_rdo_EszamlaCsatolva.Checked = True
        Me.set_sql_rdo_EszamlaCsatolva.Location = New System.Drawing.Point(16, 24)
        Me.set_sql_rdo_EszamlaCsatolva.Name = "set_sql_rdo_EszamlaCsatolva"
        Me.set_sql_rdo_EszamlaCsatolva.Size = New System.Drawing.Size(158, 17)
        Me.set_sql_rdo_EszamlaCsatolva.TabIndex = 1
        Me.set_sql_rdo_EszamlaCsatolva.TabStop = True
        Me.set_sql_rdo_EszamlaCsatolva.Text = "Email mellékletként csatolva"
        Me.ToolTip1.SetToolTip(Me.set_sql_rdo_EszamlaCsatolva, "A számla PDF formátumban az emalhez lesz csatolva. A megtekintés ténye nem ellen" &
        "őrizhető.")
        Me.set_sql_rdo_EszamlaCsatolva.UseVisualStyleBackColor = True
        Me.set_sql_rdo_EszamlaLetoltesiLink.AutoSize = True
        Me.set_sql_rdo_EszamlaLetoltesiLink.Location = New System.Drawing.Point(16, 48)
        Me.set_sql_rdo_EszamlaLetoltesiLink.Name = "set_sql_rdo_EszamlaLetoltesiLink"
        Me.set_sql_rdo_EszamlaLetoltesiLink.Size = New System.Drawing.Size(221, 17)
        Me.set_sql_rdo_EszamlaLetoltesiLink.TabIndex = 2
        Me.set_sql_rdo_EszamlaLetoltesiLink.TabStop = True
        Me.set_sql_rdo_EszamlaLetoltesiLink.Text = "Email szövegében elhelyezett letöltési link"
        Me.ToolTip1.SetToolTip(Me.set_sql_rdo_EszamlaLetoltesiLink, "Csak egy link lesz az emailben amelyre kattintva a számla bármikor letölthető. A" &
        " letöltés ténye visszanézhető.")
        Me.set_sql_rdo_EszamlaLetoltesiLink.UseVisualStyleBackColor = True
        Me.set_sql_chk_BevetelezeskorElteroBeszerArEsetenNeArazzon.AutoSize = True
        Me.set_sql_chk_BevetelezeskorElteroBeszerArEsetenNeArazzon.Location = New System.Drawing.Point(16, 240)
        Me.set_sql_chk_BevetelezeskorElteroBeszerArEsetenNeArazzon.Name = "set_sql_chk_BevetelezeskorElteroBeszerArEsetenNeArazzon"
        Me.set_sql_chk_BevetelezeskorElteroBeszerArEsetenNeArazzon.Size = New System.Drawing.Size(325, 17)
        Me.set_sql_chk_BevetelezeskorElteroBeszerArEsetenNeArazzon.TabIndex = 9
        Me.set_sql_chk_BevetelezeskorElteroBeszerArEsetenNeArazzon.Text = "Bevételezéskor eltérő ár esetén nem kell az ármódosító adatlap"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_BevetelezeskorElteroBeszerArEsetenNeArazzon, "Ha az előző beérkezéskor az egységár eltér a mostanitól.")
        Me.set_sql_chk_BevetelezeskorElteroBeszerArEsetenNeArazzon.UseVisualStyleBackColor = True
        Me.set_sql_chk_ArresAlattNemErtekesithet.AutoSize = True
        Me.set_sql_chk_ArresAlattNemErtekesithet.Location = New System.Drawing.Point(144, 136)
        Me.set_sql_chk_ArresAlattNemErtekesithet.Name = "set_sql_chk_ArresAlattNemErtekesithet"
        Me.set_sql_chk_ArresAlattNemErtekesithet.Size = New System.Drawing.Size(185, 17)
        Me.set_sql_chk_ArresAlattNemErtekesithet.TabIndex = 8
        Me.set_sql_chk_ArresAlattNemErtekesithet.Text = "Árrés alatt tétel nem értékesíthető"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_ArresAlattNemErtekesithet, "A figyelmeztetésen felül blokkolja is az értékesítést.")
        Me.set_sql_chk_ArresAlattNemErtekesithet.UseVisualStyleBackColor = True
        Me.set_sql_chk_MunkalapUgyfelEsSajatPeldanyNyomtatasa.AutoSize = True
        Me.set_sql_chk_MunkalapUgyfelEsSajatPeldanyNyomtatasa.Location = New System.Drawing.Point(16, 598)
        Me.set_sql_chk_MunkalapUgyfelEsSajatPeldanyNyomtatasa.Name = "set_sql_chk_MunkalapUgyfelEsSajatPeldanyNyomtatasa"
        Me.set_sql_chk_MunkalapUgyfelEsSajatPeldanyNyomtatasa.Size = New System.Drawing.Size(260, 17)
        Me.set_sql_chk_MunkalapUgyfelEsSajatPeldanyNyomtatasa.TabIndex = 26
        Me.set_sql_chk_MunkalapUgyfelEsSajatPeldanyNyomtatasa.Text = "Munkalap munkafelvételkor két példányos legyen"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_MunkalapUgyfelEsSajatPeldanyNyomtatasa, "Legyen külön példánya az ügyfélnek és a szerviznek.")
        Me.set_sql_chk_MunkalapUgyfelEsSajatPeldanyNyomtatasa.UseVisualStyleBackColor = True
        Me.set_sql_chk_MunkalapKerdesNelkulNyomtat.AutoSize = True
        Me.set_sql_chk_MunkalapKerdesNelkulNyomtat.Location = New System.Drawing.Point(16, 631)
        Me.set_sql_chk_MunkalapKerdesNelkulNyomtat.Name = "set_sql_chk_MunkalapKerdesNelkulNyomtat"
        Me.set_sql_chk_MunkalapKerdesNelkulNyomtat.Size = New System.Drawing.Size(234, 17)
        Me.set_sql_chk_MunkalapKerdesNelkulNyomtat.TabIndex = 27
        Me.set_sql_chk_MunkalapKerdesNelkulNyomtat.Text = "Munkalap azonalli nyomtatása kérdés nélkül"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_MunkalapKerdesNelkulNyomtat, "Legyen külön példánya az ügyfélnek és a szerviznek.")
        Me.set_sql_chk_MunkalapKerdesNelkulNyomtat.UseVisualStyleBackColor = True
        Me.set_sql_rdo_Eszamla_NeKuldjeEmailbenAzUgyfelnek.AutoSize = True
        Me.set_sql_rdo_Eszamla_NeKuldjeEmailbenAzUgyfelnek.Location = New System.Drawing.Point(16, 72)
        Me.set_sql_rdo_Eszamla_NeKuldjeEmailbenAzUgyfelnek.Name = "set_sql_rdo_Eszamla_NeKuldjeEmailbenAzUgyfelnek"
        Me.set_sql_rdo_Eszamla_NeKuldjeEmailbenAzUgyfelnek.Size = New System.Drawing.Size(157, 17)
        Me.set_sql_rdo_Eszamla_NeKuldjeEmailbenAzUgyfelnek.TabIndex = 3
        Me.set_sql_rdo_Eszamla_NeKuldjeEmailbenAzUgyfelnek.TabStop = True
        Me.set_sql_rdo_Eszamla_NeKuldjeEmailbenAzUgyfelnek.Text = "Ne küldjön semmilyen emailt"
        Me.ToolTip1.SetToolTip(Me.set_sql_rdo_Eszamla_NeKuldjeEmailbenAzUgyfelnek, "Az ügyfél más módon kapja meg a számlát.")
        Me.set_sql_rdo_Eszamla_NeKuldjeEmailbenAzUgyfelnek.UseVisualStyleBackColor = True
        Me.set_sql_txt_EmailSmtpOlvashatoNev.Location = New System.Drawing.Point(16, 232)
        Me.set_sql_txt_EmailSmtpOlvashatoNev.MaxLength = 100
        Me.set_sql_txt_EmailSmtpOlvashatoNev.Name = "set_sql_txt_EmailSmtpOlvashatoNev"
        Me.set_sql_txt_EmailSmtpOlvashatoNev.Size = New System.Drawing.Size(328, 20)
        Me.set_sql_txt_EmailSmtpOlvashatoNev.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.set_sql_txt_EmailSmtpOlvashatoNev, "Ha üres, akkor cégnév kerül a küldő nevéhez.")
        Me.set_sql_chk_DokumentumRogzitesekorKiseroVonalkodCimkeNyomtatasa.AutoSize = True
        Me.set_sql_chk_DokumentumRogzitesekorKiseroVonalkodCimkeNyomtatasa.Location = New System.Drawing.Point(16, 432)
        Me.set_sql_chk_DokumentumRogzitesekorKiseroVonalkodCimkeNyomtatasa.Name = "set_sql_chk_DokumentumRogzitesekorKiseroVonalkodCimkeNyomtatasa"
        Me.set_sql_chk_DokumentumRogzitesekorKiseroVonalkodCimkeNyomtatasa.Size = New System.Drawing.Size(328, 17)
        Me.set_sql_chk_DokumentumRogzitesekorKiseroVonalkodCimkeNyomtatasa.TabIndex = 13
        Me.set_sql_chk_DokumentumRogzitesekorKiseroVonalkodCimkeNyomtatasa.Text = "Dokumentum rögzítése után azonnal nyomtasson kísérőcímkét."
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_DokumentumRogzitesekorKiseroVonalkodCimkeNyomtatasa, "Vonalkódnyomtatón, 40*25-ös méretmen címke nyomtatása.")
        Me.set_sql_chk_DokumentumRogzitesekorKiseroVonalkodCimkeNyomtatasa.UseVisualStyleBackColor = True
        Me.lnk_SmsTeszt.AutoSize = True
        Me.lnk_SmsTeszt.Location = New System.Drawing.Point(13, 186)
        Me.lnk_SmsTeszt.Name = "lnk_SmsTeszt"
        Me.lnk_SmsTeszt.Size = New System.Drawing.Size(141, 13)
        Me.lnk_SmsTeszt.TabIndex = 19
        Me.lnk_SmsTeszt.TabStop = True
        Me.lnk_SmsTeszt.Text = "SMS beállítások ellenőrzése"
        Me.ToolTip1.SetToolTip(Me.lnk_SmsTeszt, "Teszt SMS küldése egy megadható telefonszámra.")
        Me.set_sql_chk_UgyfelTelefonszamKotelezo.AutoSize = True
        Me.set_sql_chk_UgyfelTelefonszamKotelezo.Location = New System.Drawing.Point(24, 147)
        Me.set_sql_chk_UgyfelTelefonszamKotelezo.Name = "set_sql_chk_UgyfelTelefonszamKotelezo"
        Me.set_sql_chk_UgyfelTelefonszamKotelezo.Size = New System.Drawing.Size(181, 17)
        Me.set_sql_chk_UgyfelTelefonszamKotelezo.TabIndex = 5
        Me.set_sql_chk_UgyfelTelefonszamKotelezo.Text = "Telefonszám megadása kötelező"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_UgyfelTelefonszamKotelezo, "Új ügyfél felvitele esetén telefonszámot minden esetben meg kelljen adni.")
        Me.set_sql_chk_UgyfelTelefonszamKotelezo.UseVisualStyleBackColor = True
        Me.set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva.AutoSize = True
        Me.set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva.Location = New System.Drawing.Point(16, 24)
        Me.set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva.Name = "set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva"
        Me.set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva.Size = New System.Drawing.Size(354, 17)
        Me.set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva.TabIndex = 0
        Me.set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva.Text = "Program napi első indításakor email küldése a pénztárgépes fogyásról"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva, "Minen nap első belépéskor elküldi az előző nap vagy nem elküldött napok fogyását" &
        " emailben.")
        Me.set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva.UseVisualStyleBackColor = True
        Me.lnk_Editel_BeerkezoRendelesekMappa_Kivalaszt.AutoSize = True
        Me.lnk_Editel_BeerkezoRendelesekMappa_Kivalaszt.Location = New System.Drawing.Point(13, 105)
        Me.lnk_Editel_BeerkezoRendelesekMappa_Kivalaszt.Name = "lnk_Editel_BeerkezoRendelesekMappa_Kivalaszt"
        Me.lnk_Editel_BeerkezoRendelesekMappa_Kivalaszt.Size = New System.Drawing.Size(110, 13)
        Me.lnk_Editel_BeerkezoRendelesekMappa_Kivalaszt.TabIndex = 15
        Me.lnk_Editel_BeerkezoRendelesekMappa_Kivalaszt.TabStop = True
        Me.lnk_Editel_BeerkezoRendelesekMappa_Kivalaszt.Text = "Könyvtár kiválasztása"
        Me.ToolTip1.SetToolTip(Me.lnk_Editel_BeerkezoRendelesekMappa_Kivalaszt, "Másik célkönyvtár kiválasztása a biztonsági mentésekhez.")
        Me.set_sql_txt_EditelEditel_BeerkezoRendelesekMappa.Location = New System.Drawing.Point(13, 81)
        Me.set_sql_txt_EditelEditel_BeerkezoRendelesekMappa.Name = "set_sql_txt_EditelEditel_BeerkezoRendelesekMappa"
        Me.set_sql_txt_EditelEditel_BeerkezoRendelesekMappa.Size = New System.Drawing.Size(400, 20)
        Me.set_sql_txt_EditelEditel_BeerkezoRendelesekMappa.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.set_sql_txt_EditelEditel_BeerkezoRendelesekMappa, "Az a könyvtár, ahová az EdiTel pakolja a megrendeléseket.")
        Me.set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.AutoSize = True
        Me.set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.Location = New System.Drawing.Point(16, 719)
        Me.set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.Name = "set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele"
        Me.set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.Size = New System.Drawing.Size(276, 17)
        Me.set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.TabIndex = 28
        Me.set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.Text = "Nem vissza adott munkalapok automata visszavétele"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele, "Előző nap elvitt, de ma nem vissza adott munkalapokat visszaveszi.")
        Me.set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.UseVisualStyleBackColor = True
        Me.set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.AutoSize = True
        Me.set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.Location = New System.Drawing.Point(16, 742)
        Me.set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.Name = "set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa"
        Me.set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.Size = New System.Drawing.Size(338, 17)
        Me.set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.TabIndex = 29
        Me.set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.Text = "Automatán viszavett munkalapokat újra kiadja adott munkanapon."
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa, "Az automatán visszavett munkalapok azonos paraméterekkel visszakerülnek reggelt" &
        "ől.")
        Me.set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.UseVisualStyleBackColor = True
        Me.set_sql_txt_EmailReplyEmail.Location = New System.Drawing.Point(369, 184)
        Me.set_sql_txt_EmailReplyEmail.MaxLength = 100
        Me.set_sql_txt_EmailReplyEmail.Name = "set_sql_txt_EmailReplyEmail"
        Me.set_sql_txt_EmailReplyEmail.Size = New System.Drawing.Size(328, 20)
        Me.set_sql_txt_EmailReplyEmail.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.set_sql_txt_EmailReplyEmail, "Ha az emailre válaszolnak, akkor erre a címre érkezik majd.")
        Me.set_sql_chk_UgyfelEmalKotelezo.AutoSize = True
        Me.set_sql_chk_UgyfelEmalKotelezo.Location = New System.Drawing.Point(24, 170)
        Me.set_sql_chk_UgyfelEmalKotelezo.Name = "set_sql_chk_UgyfelEmalKotelezo"
        Me.set_sql_chk_UgyfelEmalKotelezo.Size = New System.Drawing.Size(146, 17)
        Me.set_sql_chk_UgyfelEmalKotelezo.TabIndex = 6
        Me.set_sql_chk_UgyfelEmalKotelezo.Text = "Email megadása kötelező"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_UgyfelEmalKotelezo, "Új ügyfél felvitele esetén telefonszámot minden esetben meg kelljen adni.")
        Me.set_sql_chk_UgyfelEmalKotelezo.UseVisualStyleBackColor = True
        Me.set_sql_chk_GepjarmuSzerviz_GépjármuMegjegyzesMezoNyomtatasa.AutoSize = True
        Me.set_sql_chk_GepjarmuSzerviz_GépjármuMegjegyzesMezoNyomtatasa.Enabled = False
        Me.set_sql_chk_GepjarmuSzerviz_GépjármuMegjegyzesMezoNyomtatasa.Location = New System.Drawing.Point(408, 48)
        Me.set_sql_chk_GepjarmuSzerviz_GépjármuMegjegyzesMezoNyomtatasa.Name = "set_sql_chk_GepjarmuSzerviz_GépjármuMegjegyzesMezoNyomtatasa"
        Me.set_sql_chk_GepjarmuSzerviz_GépjármuMegjegyzesMezoNyomtatasa.Size = New System.Drawing.Size(186, 17)
        Me.set_sql_chk_GepjarmuSzerviz_GépjármuMegjegyzesMezoNyomtatasa.TabIndex = 31
        Me.set_sql_chk_GepjarmuSzerviz_GépjármuMegjegyzesMezoNyomtatasa.Text = "Gépjármű megjegyzés nyomtatása"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_GepjarmuSzerviz_GépjármuMegjegyzesMezoNyomtatasa, "A gépjármű törzsben a megjegyzés rovatba írt érték nyomtatása.")
        Me.set_sql_chk_GepjarmuSzerviz_GépjármuMegjegyzesMezoNyomtatasa.UseVisualStyleBackColor = True
        Me.lnk_LegyenMindenkiEszamlas.AutoSize = True
        Me.lnk_LegyenMindenkiEszamlas.Location = New System.Drawing.Point(216, 72)
        Me.lnk_LegyenMindenkiEszamlas.Name = "lnk_LegyenMindenkiEszamlas"
        Me.lnk_LegyenMindenkiEszamlas.Size = New System.Drawing.Size(106, 13)
        Me.lnk_LegyenMindenkiEszamlas.TabIndex = 19
        Me.lnk_LegyenMindenkiEszamlas.TabStop = True
        Me.lnk_LegyenMindenkiEszamlas.Text = "Mindenkit e-számlára"
        Me.ToolTip1.SetToolTip(Me.lnk_LegyenMindenkiEszamlas, "Minden ügyfél számlázási módja legyen elektronikus számla.")
        Me.lnk_Edi_KimenoSzamlakEditel.AutoSize = True
        Me.lnk_Edi_KimenoSzamlakEditel.Location = New System.Drawing.Point(16, 176)
        Me.lnk_Edi_KimenoSzamlakEditel.Name = "lnk_Edi_KimenoSzamlakEditel"
        Me.lnk_Edi_KimenoSzamlakEditel.Size = New System.Drawing.Size(110, 13)
        Me.lnk_Edi_KimenoSzamlakEditel.TabIndex = 18
        Me.lnk_Edi_KimenoSzamlakEditel.TabStop = True
        Me.lnk_Edi_KimenoSzamlakEditel.Text = "Könyvtár kiválasztása"
        Me.ToolTip1.SetToolTip(Me.lnk_Edi_KimenoSzamlakEditel, "Az a mappa ahová az Editel felé továbbítandó XML fájlok kerüljenek.")
        Me.set_sql_txt_Edi_KimenoSzamlakEditel.Location = New System.Drawing.Point(16, 152)
        Me.set_sql_txt_Edi_KimenoSzamlakEditel.Name = "set_sql_txt_Edi_KimenoSzamlakEditel"
        Me.set_sql_txt_Edi_KimenoSzamlakEditel.Size = New System.Drawing.Size(400, 20)
        Me.set_sql_txt_Edi_KimenoSzamlakEditel.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.set_sql_txt_Edi_KimenoSzamlakEditel, "Az a könyvtár, ahová az Editel pakolja a megrendeléseket.")
        Me.set_sql_chk_IktatasVegenToroljeCsatoltFileokat.AutoSize = True
        Me.set_sql_chk_IktatasVegenToroljeCsatoltFileokat.Location = New System.Drawing.Point(16, 512)
        Me.set_sql_chk_IktatasVegenToroljeCsatoltFileokat.Name = "set_sql_chk_IktatasVegenToroljeCsatoltFileokat"
        Me.set_sql_chk_IktatasVegenToroljeCsatoltFileokat.Size = New System.Drawing.Size(229, 17)
        Me.set_sql_chk_IktatasVegenToroljeCsatoltFileokat.TabIndex = 16
        Me.set_sql_chk_IktatasVegenToroljeCsatoltFileokat.Text = "Iktatás befejeztével a csatolt fájlokat törölje"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_IktatasVegenToroljeCsatoltFileokat, "Sikeres iktatás végén ténylegesen törli a csatolt dokumentumokata forrás mappábó" &
        "l.")
        Me.set_sql_chk_IktatasVegenToroljeCsatoltFileokat.UseVisualStyleBackColor = True
        Me.LinkLabel10.AutoSize = True
        Me.LinkLabel10.Location = New System.Drawing.Point(16, 480)
        Me.LinkLabel10.Name = "LinkLabel10"
        Me.LinkLabel10.Size = New System.Drawing.Size(265, 13)
        Me.LinkLabel10.TabIndex = 21
        Me.LinkLabel10.TabStop = True
        Me.LinkLabel10.Text = "ZaldaVik szerverén keresztül küldje az emaileket."
        Me.ToolTip1.SetToolTip(Me.LinkLabel10, "ZaldaVik szerverén keresztül küldje az emaileket, jellemzően számlák továbbít" &
        "ásához. Hírlevél Küldő Program modul esetében nem használható.")
        Me.set_sql_cmb_Ediport_XmlVerzio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_sql_cmb_Ediport_XmlVerzio.FormattingEnabled = True
        Me.set_sql_cmb_Ediport_XmlVerzio.Items.AddRange(New Object() {"V1", "V2"})
        Me.set_sql_cmb_Ediport_XmlVerzio.Location = New System.Drawing.Point(16, 255)
        Me.set_sql_cmb_Ediport_XmlVerzio.Name = "set_sql_cmb_Ediport_XmlVerzio"
        Me.set_sql_cmb_Ediport_XmlVerzio.Size = New System.Drawing.Size(128, 21)
        Me.set_sql_cmb_Ediport_XmlVerzio.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.set_sql_cmb_Ediport_XmlVerzio, "Az adatfeladás során használatos adatformátum. ")
        Me.set_sql_chk_LablecbenNyomtatasIdopont.AutoSize = True
        Me.set_sql_chk_LablecbenNyomtatasIdopont.Location = New System.Drawing.Point(16, 109)
        Me.set_sql_chk_LablecbenNyomtatasIdopont.Name = "set_sql_chk_LablecbenNyomtatasIdopont"
        Me.set_sql_chk_LablecbenNyomtatasIdopont.Size = New System.Drawing.Size(273, 17)
        Me.set_sql_chk_LablecbenNyomtatasIdopont.TabIndex = 17
        Me.set_sql_chk_LablecbenNyomtatasIdopont.Text = "Láblécben szerepeljen a nyomtatás pontos időpontja"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_LablecbenNyomtatasIdopont, "Ez a beállítás bizonylatokra (számla, szállító, díjbekérő, árajánlat...) nem von" &
        "atkozik.")
        Me.set_sql_chk_LablecbenNyomtatasIdopont.UseVisualStyleBackColor = True
        Me.set_reg_chk_MdiParentOff.AutoSize = True
        Me.set_reg_chk_MdiParentOff.Location = New System.Drawing.Point(23, 254)
        Me.set_reg_chk_MdiParentOff.Name = "set_reg_chk_MdiParentOff"
        Me.set_reg_chk_MdiParentOff.Size = New System.Drawing.Size(262, 17)
        Me.set_reg_chk_MdiParentOff.TabIndex = 16
        Me.set_reg_chk_MdiParentOff.Text = "Megnyitott menüpontok külön ablakban nyíljanak."
        Me.ToolTip1.SetToolTip(Me.set_reg_chk_MdiParentOff, "Lehetővé teszi, hogy például több monitoros működés esetén az adott almenük külön" &
        " monitoron legyenek használhatóak.")
        Me.set_reg_chk_MdiParentOff.UseVisualStyleBackColor = True
        Me.LinkLabel11.AutoSize = True
        Me.LinkLabel11.Location = New System.Drawing.Point(38, 671)
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.Size = New System.Drawing.Size(226, 13)
        Me.LinkLabel11.TabIndex = 14
        Me.LinkLabel11.TabStop = True
        Me.LinkLabel11.Text = "Szükséges beállítások a ShopRenter felületén"
        Me.ToolTip1.SetToolTip(Me.LinkLabel11, "A Shoprenter kapcsolódó felületének megnyitása ahonnét a fenti adatok beszerezhe" &
        "tőek.")
        Me.lnk_ShopRenterTeszt.Location = New System.Drawing.Point(315, 671)
        Me.lnk_ShopRenterTeszt.Name = "lnk_ShopRenterTeszt"
        Me.lnk_ShopRenterTeszt.Size = New System.Drawing.Size(101, 13)
        Me.lnk_ShopRenterTeszt.TabIndex = 20
        Me.lnk_ShopRenterTeszt.TabStop = True
        Me.lnk_ShopRenterTeszt.Text = "Ellenőrzés"
        Me.lnk_ShopRenterTeszt.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lnk_ShopRenterTeszt, "ShopRenter bejelentkezési adatok ellenőrzése")
        Me.set_sql_dtp_WebaruhazShopRenter_Datumtol.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.set_sql_dtp_WebaruhazShopRenter_Datumtol.Location = New System.Drawing.Point(220, 46)
        Me.set_sql_dtp_WebaruhazShopRenter_Datumtol.Name = "set_sql_dtp_WebaruhazShopRenter_Datumtol"
        Me.set_sql_dtp_WebaruhazShopRenter_Datumtol.Size = New System.Drawing.Size(186, 20)
        Me.set_sql_dtp_WebaruhazShopRenter_Datumtol.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.set_sql_dtp_WebaruhazShopRenter_Datumtol, "A webes rendelések automata beolvasása ettől a tátumtól történjen.")
        Me.set_sql_chk_WebaruhazShopRenter_RendelésekbeolvasasaIndulaskor.AutoSize = True
        Me.set_sql_chk_WebaruhazShopRenter_RendelésekbeolvasasaIndulaskor.Location = New System.Drawing.Point(16, 12)
        Me.set_sql_chk_WebaruhazShopRenter_RendelésekbeolvasasaIndulaskor.Name = "set_sql_chk_WebaruhazShopRenter_RendelésekbeolvasasaIndulaskor"
        Me.set_sql_chk_WebaruhazShopRenter_RendelésekbeolvasasaIndulaskor.Size = New System.Drawing.Size(187, 17)
        Me.set_sql_chk_WebaruhazShopRenter_RendelésekbeolvasasaIndulaskor.TabIndex = 23
        Me.set_sql_chk_WebaruhazShopRenter_RendelésekbeolvasasaIndulaskor.Text = "Rendelések automata beolvasása"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_WebaruhazShopRenter_RendelésekbeolvasasaIndulaskor, "Rendelések beolvasása programba belépéskor és rendelések böngészése kezdetén.")
        Me.set_sql_chk_WebaruhazShopRenter_RendelésekbeolvasasaIndulaskor.UseVisualStyleBackColor = True
        Me.set_sql_cmb_WebaruhazShopRenter_RendelésekTombje.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_sql_cmb_WebaruhazShopRenter_RendelésekTombje.FormattingEnabled = True
        Me.set_sql_cmb_WebaruhazShopRenter_RendelésekTombje.Location = New System.Drawing.Point(16, 48)
        Me.set_sql_cmb_WebaruhazShopRenter_RendelésekTombje.Name = "set_sql_cmb_WebaruhazShopRenter_RendelésekTombje"
        Me.set_sql_cmb_WebaruhazShopRenter_RendelésekTombje.Size = New System.Drawing.Size(186, 21)
        Me.set_sql_cmb_WebaruhazShopRenter_RendelésekTombje.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.set_sql_cmb_WebaruhazShopRenter_RendelésekTombje, "A megrendelések ebbe a tömbbe lesznek beolvasva.")
        Me.pct_Gs1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pct_Gs1.Image = CType(resources.GetObject("pct_Gs1.Image"), System.Drawing.Image)
        Me.pct_Gs1.Location = New System.Drawing.Point(855, 20)
        Me.pct_Gs1.Name = "pct_Gs1"
        Me.pct_Gs1.Size = New System.Drawing.Size(146, 122)
        Me.pct_Gs1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_Gs1.TabIndex = 14
        Me.pct_Gs1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pct_Gs1, "https://www.gs1.org/")
        Me.set_sql_chk_Webaruhaz_KeszletAdatokFrissitese.AutoSize = True
        Me.set_sql_chk_Webaruhaz_KeszletAdatokFrissitese.Location = New System.Drawing.Point(16, 84)
        Me.set_sql_chk_Webaruhaz_KeszletAdatokFrissitese.Name = "set_sql_chk_Webaruhaz_KeszletAdatokFrissitese"
        Me.set_sql_chk_Webaruhaz_KeszletAdatokFrissitese.Size = New System.Drawing.Size(185, 17)
        Me.set_sql_chk_Webaruhaz_KeszletAdatokFrissitese.TabIndex = 27
        Me.set_sql_chk_Webaruhaz_KeszletAdatokFrissitese.Text = "Készlet adatok automata frissíése"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_Webaruhaz_KeszletAdatokFrissitese, "A MOST-ban lévő készletadat változása folyamatos feltöltése webre is.")
        Me.set_sql_chk_Webaruhaz_KeszletAdatokFrissitese.UseVisualStyleBackColor = True
        Me.lnk_EszamlaEgyenleg.AutoSize = True
        Me.lnk_EszamlaEgyenleg.Location = New System.Drawing.Point(284, 21)
        Me.lnk_EszamlaEgyenleg.Name = "lnk_EszamlaEgyenleg"
        Me.lnk_EszamlaEgyenleg.Size = New System.Drawing.Size(140, 13)
        Me.lnk_EszamlaEgyenleg.TabIndex = 20
        Me.lnk_EszamlaEgyenleg.TabStop = True
        Me.lnk_EszamlaEgyenleg.Text = "E-számla egyenleg: 0 darab."
        Me.ToolTip1.SetToolTip(Me.lnk_EszamlaEgyenleg, "Egyenleg feltöltése, rendelés feladása.")
        Me.lnk_SrjelszoMutat.Location = New System.Drawing.Point(322, 577)
        Me.lnk_SrjelszoMutat.Name = "lnk_SrjelszoMutat"
        Me.lnk_SrjelszoMutat.Size = New System.Drawing.Size(94, 23)
        Me.lnk_SrjelszoMutat.TabIndex = 28
        Me.lnk_SrjelszoMutat.TabStop = True
        Me.lnk_SrjelszoMutat.Text = "Mutat"
        Me.lnk_SrjelszoMutat.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lnk_SrjelszoMutat, "Jelszó elrejtése és mutatása.")
        Me.set_sql_chk_Edifact_TesztUzemmod.AutoSize = True
        Me.set_sql_chk_Edifact_TesztUzemmod.Location = New System.Drawing.Point(15, 55)
        Me.set_sql_chk_Edifact_TesztUzemmod.Name = "set_sql_chk_Edifact_TesztUzemmod"
        Me.set_sql_chk_Edifact_TesztUzemmod.Size = New System.Drawing.Size(100, 17)
        Me.set_sql_chk_Edifact_TesztUzemmod.TabIndex = 15
        Me.set_sql_chk_Edifact_TesztUzemmod.Text = "Teszt üzemmód"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_Edifact_TesztUzemmod, "A kiküldött EDI üzenetek 'Test indicator' tulajdonságát bekapcsolja.")
        Me.set_sql_chk_Edifact_TesztUzemmod.UseVisualStyleBackColor = True
        Me.set_sql_chk_Webaruhaz_EladasiArAdatokFrissitese.AutoSize = True
        Me.set_sql_chk_Webaruhaz_EladasiArAdatokFrissitese.Location = New System.Drawing.Point(16, 109)
        Me.set_sql_chk_Webaruhaz_EladasiArAdatokFrissitese.Name = "set_sql_chk_Webaruhaz_EladasiArAdatokFrissitese"
        Me.set_sql_chk_Webaruhaz_EladasiArAdatokFrissitese.Size = New System.Drawing.Size(173, 17)
        Me.set_sql_chk_Webaruhaz_EladasiArAdatokFrissitese.TabIndex = 29
        Me.set_sql_chk_Webaruhaz_EladasiArAdatokFrissitese.Text = "Eladási árak automata frissíése"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_Webaruhaz_EladasiArAdatokFrissitese, "A MOST-ban lévő eladási árak feltöltése webre is.")
        Me.set_sql_chk_Webaruhaz_EladasiArAdatokFrissitese.UseVisualStyleBackColor = True
        Me.set_sql_chk_Gepjarmu_RendszamMegadasaKotelezo.AutoSize = True
        Me.set_sql_chk_Gepjarmu_RendszamMegadasaKotelezo.Enabled = False
        Me.set_sql_chk_Gepjarmu_RendszamMegadasaKotelezo.Location = New System.Drawing.Point(408, 72)
        Me.set_sql_chk_Gepjarmu_RendszamMegadasaKotelezo.Name = "set_sql_chk_Gepjarmu_RendszamMegadasaKotelezo"
        Me.set_sql_chk_Gepjarmu_RendszamMegadasaKotelezo.Size = New System.Drawing.Size(171, 17)
        Me.set_sql_chk_Gepjarmu_RendszamMegadasaKotelezo.TabIndex = 32
        Me.set_sql_chk_Gepjarmu_RendszamMegadasaKotelezo.Text = "Rendszám megadása kötelező"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_Gepjarmu_RendszamMegadasaKotelezo, "A gépjármű törzsben rendszám nélkül is rögzíthető gépjármű.")
        Me.set_sql_chk_Gepjarmu_RendszamMegadasaKotelezo.UseVisualStyleBackColor = True
        Me.set_sql_chk_GyariSzamHasznalata.AutoSize = True
        Me.set_sql_chk_GyariSzamHasznalata.Enabled = False
        Me.set_sql_chk_GyariSzamHasznalata.Location = New System.Drawing.Point(16, 380)
        Me.set_sql_chk_GyariSzamHasznalata.Name = "set_sql_chk_GyariSzamHasznalata"
        Me.set_sql_chk_GyariSzamHasznalata.Size = New System.Drawing.Size(122, 17)
        Me.set_sql_chk_GyariSzamHasznalata.TabIndex = 4
        Me.set_sql_chk_GyariSzamHasznalata.Text = "Gyári szám kezelése"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_GyariSzamHasznalata, "Bekapcsolása esetén az erre kijelölt tételnél lehetőség van gyári szám adatok me" &
        "gadására és követésére.")
        Me.set_sql_chk_GyariSzamHasznalata.UseVisualStyleBackColor = True
        Me.set_sql_chk_EgysegnyiMertekegysegEsMennyisegeKezeléseTetelhez.AutoSize = True
        Me.set_sql_chk_EgysegnyiMertekegysegEsMennyisegeKezeléseTetelhez.Location = New System.Drawing.Point(16, 711)
        Me.set_sql_chk_EgysegnyiMertekegysegEsMennyisegeKezeléseTetelhez.Name = "set_sql_chk_EgysegnyiMertekegysegEsMennyisegeKezeléseTetelhez"
        Me.set_sql_chk_EgysegnyiMertekegysegEsMennyisegeKezeléseTetelhez.Size = New System.Drawing.Size(220, 17)
        Me.set_sql_chk_EgysegnyiMertekegysegEsMennyisegeKezeléseTetelhez.TabIndex = 24
        Me.set_sql_chk_EgysegnyiMertekegysegEsMennyisegeKezeléseTetelhez.Text = "Csomagolási egység mennyiség kezelése"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_EgysegnyiMertekegysegEsMennyisegeKezeléseTetelhez, "Árcímke esetében megadható, hogy a csomagolásban szereplő egység és annak mennyi" &
        "sége, például árcímke nyomtatáshoz.")
        Me.set_sql_chk_EgysegnyiMertekegysegEsMennyisegeKezeléseTetelhez.UseVisualStyleBackColor = True
        Me.set_sql_chk_BelepeskorEllenorizzeVanNemletoltottRendeles.AutoSize = True
        Me.set_sql_chk_BelepeskorEllenorizzeVanNemletoltottRendeles.Location = New System.Drawing.Point(40, 188)
        Me.set_sql_chk_BelepeskorEllenorizzeVanNemletoltottRendeles.Name = "set_sql_chk_BelepeskorEllenorizzeVanNemletoltottRendeles"
        Me.set_sql_chk_BelepeskorEllenorizzeVanNemletoltottRendeles.Size = New System.Drawing.Size(234, 17)
        Me.set_sql_chk_BelepeskorEllenorizzeVanNemletoltottRendeles.TabIndex = 31
        Me.set_sql_chk_BelepeskorEllenorizzeVanNemletoltottRendeles.Text = "Program indításakor új rendelés ellenőrzése."
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_BelepeskorEllenorizzeVanNemletoltottRendeles, "A beállított URL-t * paraméterrel hívja a program és ellenőrzi a kapott sorszámok" &
        "at.")
        Me.set_sql_chk_BelepeskorEllenorizzeVanNemletoltottRendeles.UseVisualStyleBackColor = True
        Me.lnk_WebaruhazTorles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_WebaruhazTorles.AutoSize = True
        Me.lnk_WebaruhazTorles.Location = New System.Drawing.Point(960, 160)
        Me.lnk_WebaruhazTorles.Name = "lnk_WebaruhazTorles"
        Me.lnk_WebaruhazTorles.Size = New System.Drawing.Size(36, 13)
        Me.lnk_WebaruhazTorles.TabIndex = 37
        Me.lnk_WebaruhazTorles.TabStop = True
        Me.lnk_WebaruhazTorles.Text = "Törlés"
        Me.ToolTip1.SetToolTip(Me.lnk_WebaruhazTorles, "Webáruház belépési adatainak törlése.")
        Me.lnk_WebaruhazModositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_WebaruhazModositas.AutoSize = True
        Me.lnk_WebaruhazModositas.Location = New System.Drawing.Point(896, 160)
        Me.lnk_WebaruhazModositas.Name = "lnk_WebaruhazModositas"
        Me.lnk_WebaruhazModositas.Size = New System.Drawing.Size(57, 13)
        Me.lnk_WebaruhazModositas.TabIndex = 36
        Me.lnk_WebaruhazModositas.TabStop = True
        Me.lnk_WebaruhazModositas.Text = "Módosítás"
        Me.ToolTip1.SetToolTip(Me.lnk_WebaruhazModositas, "Belépési adatok módosítása.")
        Me.lnk_WebaruhazFelvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_WebaruhazFelvitel.AutoSize = True
        Me.lnk_WebaruhazFelvitel.Location = New System.Drawing.Point(848, 160)
        Me.lnk_WebaruhazFelvitel.Name = "lnk_WebaruhazFelvitel"
        Me.lnk_WebaruhazFelvitel.Size = New System.Drawing.Size(40, 13)
        Me.lnk_WebaruhazFelvitel.TabIndex = 35
        Me.lnk_WebaruhazFelvitel.TabStop = True
        Me.lnk_WebaruhazFelvitel.Text = "Felvitel"
        Me.ToolTip1.SetToolTip(Me.lnk_WebaruhazFelvitel, "Új webáruház belépési adatainak felvitele.")
        Me.set_sql_chk_AdattorloKodFunkcioBekapcsolasa.AutoSize = True
        Me.set_sql_chk_AdattorloKodFunkcioBekapcsolasa.Location = New System.Drawing.Point(16, 328)
        Me.set_sql_chk_AdattorloKodFunkcioBekapcsolasa.Name = "set_sql_chk_AdattorloKodFunkcioBekapcsolasa"
        Me.set_sql_chk_AdattorloKodFunkcioBekapcsolasa.Size = New System.Drawing.Size(196, 17)
        Me.set_sql_chk_AdattorloKodFunkcioBekapcsolasa.TabIndex = 13
        Me.set_sql_chk_AdattorloKodFunkcioBekapcsolasa.Text = "Adattörlő kód funkció bekapcsolása"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_AdattorloKodFunkcioBekapcsolasa, "A 726/2020. (XII. 31.) Korm. rendelet alapján.")
        Me.set_sql_chk_AdattorloKodFunkcioBekapcsolasa.UseVisualStyleBackColor = True
        Me.lnk_CikkszamGeneralasOsszestetelhez.AutoSize = True
        Me.lnk_CikkszamGeneralasOsszestetelhez.Location = New System.Drawing.Point(360, 72)
        Me.lnk_CikkszamGeneralasOsszestetelhez.Name = "lnk_CikkszamGeneralasOsszestetelhez"
        Me.lnk_CikkszamGeneralasOsszestetelhez.Size = New System.Drawing.Size(109, 13)
        Me.lnk_CikkszamGeneralasOsszestetelhez.TabIndex = 14
        Me.lnk_CikkszamGeneralasOsszestetelhez.TabStop = True
        Me.lnk_CikkszamGeneralasOsszestetelhez.Text = "Cikkszámok feltöltése"
        Me.ToolTip1.SetToolTip(Me.lnk_CikkszamGeneralasOsszestetelhez, "Az összes tétel cikkszámának feltöltése ahol az üres.")
        Me.set_sql_chk_PenztergepenFifoSzerintiKiadas.AutoSize = True
        Me.set_sql_chk_PenztergepenFifoSzerintiKiadas.Location = New System.Drawing.Point(24, 32)
        Me.set_sql_chk_PenztergepenFifoSzerintiKiadas.Name = "set_sql_chk_PenztergepenFifoSzerintiKiadas"
        Me.set_sql_chk_PenztergepenFifoSzerintiKiadas.Size = New System.Drawing.Size(319, 17)
        Me.set_sql_chk_PenztergepenFifoSzerintiKiadas.TabIndex = 0
        Me.set_sql_chk_PenztergepenFifoSzerintiKiadas.Text = "Lejárati dátumot kezelő tételek automata  szerinti  kiválasztása"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_PenztergepenFifoSzerintiKiadas, "Ha nincs bejelölve akkor kézzel lehet megadni mely lejáratból vagy LOT-ból vonja" &
        " le a program.")
        Me.set_sql_chk_PenztergepenFifoSzerintiKiadas.UseVisualStyleBackColor = True
        Me.set_sql_chk_RaktarFoglalasKeszletenFelul.AutoSize = True
        Me.set_sql_chk_RaktarFoglalasKeszletenFelul.Location = New System.Drawing.Point(16, 255)
        Me.set_sql_chk_RaktarFoglalasKeszletenFelul.Name = "set_sql_chk_RaktarFoglalasKeszletenFelul"
        Me.set_sql_chk_RaktarFoglalasKeszletenFelul.Size = New System.Drawing.Size(301, 17)
        Me.set_sql_chk_RaktarFoglalasKeszletenFelul.TabIndex = 25
        Me.set_sql_chk_RaktarFoglalasKeszletenFelul.Text = "Foglalás engedélyezése készlet szabad mennyiségén túl is"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_RaktarFoglalasKeszletenFelul, "Akkor is enged foglalást felrögzíteni, ha a tétel nem is áll rendelkezésre.")
        Me.set_sql_chk_RaktarFoglalasKeszletenFelul.UseVisualStyleBackColor = True
        Me.set_sql_chk_EszamlaOsszesSzamlaLetoltesiLinkjenekMegosztasa.AutoSize = True
        Me.set_sql_chk_EszamlaOsszesSzamlaLetoltesiLinkjenekMegosztasa.Location = New System.Drawing.Point(16, 104)
        Me.set_sql_chk_EszamlaOsszesSzamlaLetoltesiLinkjenekMegosztasa.Name = "set_sql_chk_EszamlaOsszesSzamlaLetoltesiLinkjenekMegosztasa"
        Me.set_sql_chk_EszamlaOsszesSzamlaLetoltesiLinkjenekMegosztasa.Size = New System.Drawing.Size(237, 17)
        Me.set_sql_chk_EszamlaOsszesSzamlaLetoltesiLinkjenekMegosztasa.TabIndex = 4
        Me.set_sql_chk_EszamlaOsszesSzamlaLetoltesiLinkjenekMegosztasa.Text = "Összes számla letöltési linkjének megosztása"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_EszamlaOsszesSzamlaLetoltesiLinkjenekMegosztasa, "Az ügyfél nem csak az utolsó aktuális számlát kapja meg, hanem hozzáfér a korább" &
        "i számlákhoz is egy webes felöleten keresztül.")
        Me.set_sql_chk_EszamlaOsszesSzamlaLetoltesiLinkjenekMegosztasa.UseVisualStyleBackColor = True
        Me.set_sql_chk_TobbSorosHosszutetelMegjegyzesekHasznalata.AutoSize = True
        Me.set_sql_chk_TobbSorosHosszutetelMegjegyzesekHasznalata.Location = New System.Drawing.Point(16, 360)
        Me.set_sql_chk_TobbSorosHosszutetelMegjegyzesekHasznalata.Name = "set_sql_chk_TobbSorosHosszutetelMegjegyzesekHasznalata"
        Me.set_sql_chk_TobbSorosHosszutetelMegjegyzesekHasznalata.Size = New System.Drawing.Size(265, 17)
        Me.set_sql_chk_TobbSorosHosszutetelMegjegyzesekHasznalata.TabIndex = 15
        Me.set_sql_chk_TobbSorosHosszutetelMegjegyzesekHasznalata.Text = "Több soros, hosszú tétel megjegyzések használata"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_TobbSorosHosszutetelMegjegyzesekHasznalata, "A 726/2020. (XII. 31.) Korm. rendelet alapján.")
        Me.set_sql_chk_TobbSorosHosszutetelMegjegyzesekHasznalata.UseVisualStyleBackColor = True
        Me.set_sql_chk_Webaruhaz_tetelMegnevezesekFrissitese.AutoSize = True
        Me.set_sql_chk_Webaruhaz_tetelMegnevezesekFrissitese.Location = New System.Drawing.Point(16, 136)
        Me.set_sql_chk_Webaruhaz_tetelMegnevezesekFrissitese.Name = "set_sql_chk_Webaruhaz_tetelMegnevezesekFrissitese"
        Me.set_sql_chk_Webaruhaz_tetelMegnevezesekFrissitese.Size = New System.Drawing.Size(188, 17)
        Me.set_sql_chk_Webaruhaz_tetelMegnevezesekFrissitese.TabIndex = 30
        Me.set_sql_chk_Webaruhaz_tetelMegnevezesekFrissitese.Text = "Megnevezések automata frissíése"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_Webaruhaz_tetelMegnevezesekFrissitese, "A MOST-ban lévő tétel megnevezésének módosítása után automatikusan a webes megne" &
        "vezés módosítása cikkszám alapján.")
        Me.set_sql_chk_Webaruhaz_tetelMegnevezesekFrissitese.UseVisualStyleBackColor = True
        Me.set_sql_chk_Gepjarmu_MotorszamLehetAzonos.AutoSize = True
        Me.set_sql_chk_Gepjarmu_MotorszamLehetAzonos.Enabled = False
        Me.set_sql_chk_Gepjarmu_MotorszamLehetAzonos.Location = New System.Drawing.Point(408, 96)
        Me.set_sql_chk_Gepjarmu_MotorszamLehetAzonos.Name = "set_sql_chk_Gepjarmu_MotorszamLehetAzonos"
        Me.set_sql_chk_Gepjarmu_MotorszamLehetAzonos.Size = New System.Drawing.Size(140, 17)
        Me.set_sql_chk_Gepjarmu_MotorszamLehetAzonos.TabIndex = 34
        Me.set_sql_chk_Gepjarmu_MotorszamLehetAzonos.Text = "Motorszám lehet azonos"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_Gepjarmu_MotorszamLehetAzonos, "A gépjármű törzsben lehet két járműnek azonos a motorszáma.")
        Me.set_sql_chk_Gepjarmu_MotorszamLehetAzonos.UseVisualStyleBackColor = True
        Me.set_sql_chk_UjTetelSzolgaltataslegyenAlapertelmezett.AutoSize = True
        Me.set_sql_chk_UjTetelSzolgaltataslegyenAlapertelmezett.Location = New System.Drawing.Point(16, 392)
        Me.set_sql_chk_UjTetelSzolgaltataslegyenAlapertelmezett.Name = "set_sql_chk_UjTetelSzolgaltataslegyenAlapertelmezett"
        Me.set_sql_chk_UjTetelSzolgaltataslegyenAlapertelmezett.Size = New System.Drawing.Size(276, 17)
        Me.set_sql_chk_UjTetelSzolgaltataslegyenAlapertelmezett.TabIndex = 16
        Me.set_sql_chk_UjTetelSzolgaltataslegyenAlapertelmezett.Text = "Új tétel felvitele szolgáltatás legyen alapértelmezetten"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_UjTetelSzolgaltataslegyenAlapertelmezett, "Új tétel felvitele a törzbe szolgáltatás legyen alapértelmezetten jelölve.")
        Me.set_sql_chk_UjTetelSzolgaltataslegyenAlapertelmezett.UseVisualStyleBackColor = True
        Me.set_sql_chk_RaktarKoziMozgasnalEgysegarLegyenAzAtlagosBeszerzesi.AutoSize = True
        Me.set_sql_chk_RaktarKoziMozgasnalEgysegarLegyenAzAtlagosBeszerzesi.Location = New System.Drawing.Point(16, 64)
        Me.set_sql_chk_RaktarKoziMozgasnalEgysegarLegyenAzAtlagosBeszerzesi.Name = "set_sql_chk_RaktarKoziMozgasnalEgysegarLegyenAzAtlagosBeszerzesi"
        Me.set_sql_chk_RaktarKoziMozgasnalEgysegarLegyenAzAtlagosBeszerzesi.Size = New System.Drawing.Size(366, 17)
        Me.set_sql_chk_RaktarKoziMozgasnalEgysegarLegyenAzAtlagosBeszerzesi.TabIndex = 26
        Me.set_sql_chk_RaktarKoziMozgasnalEgysegarLegyenAzAtlagosBeszerzesi.Text = "Raktárközi mozgásnál a tétel egységára az átlagos beszerzési ár legyen."
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_RaktarKoziMozgasnalEgysegarLegyenAzAtlagosBeszerzesi, "Bekapcsolása esetén a mindösszesen raktárak értéke beszerzési ár alapján változat" &
        "lan marad.")
        Me.set_sql_chk_RaktarKoziMozgasnalEgysegarLegyenAzAtlagosBeszerzesi.UseVisualStyleBackColor = True
        Me.set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa.AutoSize = True
        Me.set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa.Enabled = False
        Me.set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa.Location = New System.Drawing.Point(45, 121)
        Me.set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa.Name = "set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa"
        Me.set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa.Size = New System.Drawing.Size(236, 17)
        Me.set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa.TabIndex = 21
        Me.set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa.Text = "Kilóméteróra értékének utólagos módosítása"
        Me.set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa.UseVisualStyleBackColor = True
        'TabPage2
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.grp_AutomatikusMuveletekProgramIndulasakor)
        Me.TabPage2.Controls.Add(Me.GroupBox13)
        Me.TabPage2.Controls.Add(Me.grp_Telefon)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1151, 905)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Induláskor"
        Me.TabPage2.UseVisualStyleBackColor = True
        'grp_AutomatikusMuveletekProgramIndulasakor
        Me.grp_AutomatikusMuveletekProgramIndulasakor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_AutomatikusMuveletekProgramIndulasakor.Controls.Add(Me.set_reg_chk_ArfolyamFrissitesbelepeskor)
        Me.grp_AutomatikusMuveletekProgramIndulasakor.Controls.Add(Me.LinkLabel3)
        Me.grp_AutomatikusMuveletekProgramIndulasakor.Controls.Add(Me.lnk_ArfolyamokFrissiteseMost)
        Me.grp_AutomatikusMuveletekProgramIndulasakor.Controls.Add(Me.LinkLabel5)
        Me.grp_AutomatikusMuveletekProgramIndulasakor.Location = New System.Drawing.Point(16, 16)
        Me.grp_AutomatikusMuveletekProgramIndulasakor.Name = "grp_AutomatikusMuveletekProgramIndulasakor"
        Me.grp_AutomatikusMuveletekProgramIndulasakor.Size = New System.Drawing.Size(1115, 128)
        Me.grp_AutomatikusMuveletekProgramIndulasakor.TabIndex = 9
        Me.grp_AutomatikusMuveletekProgramIndulasakor.TabStop = False
        Me.grp_AutomatikusMuveletekProgramIndulasakor.Text = "Automatikus műveletek minden program induláskor"
        Me.set_reg_chk_ArfolyamFrissitesbelepeskor.AutoSize = True
        Me.set_reg_chk_ArfolyamFrissitesbelepeskor.Checked = True
    End Sub
End Class
