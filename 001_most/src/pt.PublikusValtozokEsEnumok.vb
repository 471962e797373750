Partial Module pt

#Region "Publikus változók"
    ''' <summary>
    ''' Az éppen futó frm_X_Dolgozom (a form maga állítja be létrejöttekor).
    ''' </summary>
    Public ref_frm_X_Dolgozom As frm_X_Dolgozom

    ''' <summary>
    ''' Az indításkor paraméterként kapott számlaadat-fájl neve; üres, ha nem ilyen indítás volt.
    ''' </summary>
    Public cSzamlaFileNeveInditaskor As String = ""

    ''' <summary>
    ''' Mennyiségek tizedesjegyeinek száma (set_sql_nud_MennyisegTizedeseinekSzama).
    ''' </summary>
    Public nMennyisegTizedeseinekSzáma As Integer = 2

    Public lEgyediMezoModositasTortent As Boolean = False

    ''' <summary>
    ''' Többcéges indításnál a bejelentkezéskor kiválasztott cég neve.
    ''' </summary>
    Public cTobbCeg_KivalasztottCeg As String = ""

    Public sIktatasAutomatizalas As IktatasAutomatizalas

    Public lGyariszamFunkciokMehetnek As Boolean = True

    Public Kulcs As str_Kulcs

    ''' <summary>
    ''' Minden dokumentumsablonban használható mezők (kitöltésük: pt.DokukitoltoMezok_feltoltese).
    ''' </summary>
    Public ReadOnly aDokukitoltoMezok_altalanos() As String = {"Dokumentum nyomtatásának dátuma és időpontja", "Dokumentum nyomtatásának dátuma", "Dokumentumot nyomtató felhasználó neve"}

    Public ReadOnly Property cTermekMegnevezeseVerzioszammal As String
        Get
            Return Application.ProductName & " " & Verzio3()
        End Get
    End Property

    ''' <summary>
    ''' A távoli elérés (felhő) adatbázis szervere: a TAVELERES_SZERVER beállítás.
    ''' </summary>
    Public ReadOnly Property cTmServer As String
        Get
            Return RegRead("TAVELERES_SZERVER", "")
        End Get
    End Property

    ' A Mercedes XPART (RALDELIX) FTP elérése: beállítások, a jelszó EncryptData formában.
    Public ReadOnly Property cRALDELIX_FtpServer As String
        Get
            Return RegRead("RALDELIX_FTP_szerver", "")
        End Get
    End Property

    Public ReadOnly Property cRALDELIX_FtpUser As String
        Get
            Return RegRead("RALDELIX_FTP_felhasznalo", "")
        End Get
    End Property

    Public ReadOnly Property cRALDELIX_FtpPasword As String
        Get
            Return DecryptData(RegRead("RALDELIX_FTP_jelszo", ""))
        End Get
    End Property

    ''' <summary>
    ''' A MOST AI marketing buborék akkor marad el, ha ez a modul megvan.
    ''' </summary>
    Public Const cMODUL_MostAiMarketingartikk As Integer = 60
#End Region

#Region "Enums"
    ' Modulazonosítók a VanIlyenModul-hoz (a pt.nModul_* és a menük modulszámai szerint).
    Public Enum ModulNevek As Integer
        Csoportos_szamla = nModul_CsoportosSzamlazas
        PTePosZ = 70                        ' e-számla
        serviceables = 53                   ' szerviz
        EDImodul = nModul_EDI_kereskedelmi
        PARTNERI_SZALLITASSZERVEZES = nModul_Tura
        PtNyugta = 45                       ' pénztárgép
    End Enum

    Public Enum [Mod] As Integer
        RAKTAR = nModul_Keszlet
    End Enum

    Public Enum Modul As Integer
        Szamlazas = nModul_SzamlazoProgram
        DAT = nModul_Keszlet                ' gyári számok, súly: raktár modul
        EDI = nModul_EDI_kereskedelmi
        szerviz = 53
    End Enum

    Public Enum eLicenszOpcio As Integer
        Bejovo_szamlak = nModul_BejovoSzamlakKezelese
    End Enum

    Public Enum modulekEnum As Integer
        Hirlevelkuldo_G_10_000_500_000 = 54 ' email küldés
    End Enum

    Public Enum ModulEnumok As Integer
        Telefon = 58
    End Enum

    Public Enum ppPt_t_modul_Enum As Integer
        WebshopToMost = nModul_Webaruhaz
        Galrera = 56                        ' időpontfoglalás: a felhasználók szolgáltatásai
        valvodex = nModul_DokumentumKezelo
        valvodex_doku_iktato = nModul_DokumentKitolto
        hav_nav_export = nModul_EDI_kereskedelmi
        Fenradex_nav_export = nModul_EDI_kereskedelmi
    End Enum

    ' Bizonylattípusok (pt_x_bizonylattipus_id, mint a Biztip).
    Public Enum bizonylattipus As Integer
        számla = Biztip.Szamla
    End Enum

    Public Enum eBizonylatTipusok As Integer
        Szamla = Biztip.Szamla
    End Enum

    Public Enum eBizonylatTipus As Integer
        Rendeles = Biztip.BejovoRendeles
    End Enum

    ' A FormInputElem.cKontroll kódjai: a pt.Kontrollok értékei.
    Public Enum controlTypes As Integer
        checkbox = Kontrollok.CheckBox
        CheckedListBox_textbox = Kontrollok.TextBox
        combobox = Kontrollok.ComboBox
        NumericUpDown = Kontrollok.NumericUpDown
        ' A maszkot is fogadó szövegmező (pl. Pénznem: >L>L>L): MaskedTextBox.
        textbox = Kontrollok.MaskedTextBox
    End Enum

    Public Enum eFormUsrCntrlTipus As Integer
        CheckBox = Kontrollok.CheckBox
        ComboBox = Kontrollok.ComboBox
        NumericUpDown = Kontrollok.NumericUpDown
        TextBox = Kontrollok.TextBox
    End Enum

    Public Enum IControlTypes As Integer
        MaskedTextbox = Kontrollok.MaskedTextBox
        Combobox = Kontrollok.ComboBox
        Textbox = Kontrollok.TextBox
        Checkbox = Kontrollok.CheckBox
        Numericupdown = Kontrollok.NumericUpDown
        RichTextBox = Kontrollok.usr_RichTextBox
        UjTab = Kontrollok.Elvalaszto
        HtmlEditor = Kontrollok.HtmlEditor
        Datetimepicker = Kontrollok.DateTimePicker
        ComboKeresovel_Timer = Kontrollok.usr_ComboKeresovel
        Listkepvalaszto = Kontrollok.Kep
        Multilines = Kontrollok.CimAdat
    End Enum

    Public Enum eFGInputKontroll As Integer
        Combo_Keresovel = Kontrollok.usr_ComboKeresovel
        TextBox = Kontrollok.TextBox
    End Enum

    Public Enum eKontroll As Integer
        Numerikus = Kontrollok.NumericUpDown
        szovegdoboz = Kontrollok.TextBox
    End Enum

    ' Adatoszlop nélküli elem, mint az elválasztó.
    Public Enum FormInputTipus As Integer
        KerdesSzoveges = Kontrollok.Elvalaszto
    End Enum

    ' A FormInputElem.cComboboxKeresovelTipus kódjai (mint a ComboboxKeresovelTipus).
    Public Enum ComboKeresovelTipus As Integer
        Ugyfel = ComboboxKeresovelTipus.Ugyfeltorzs
        Tetel = ComboboxKeresovelTipus.Teteltorzs
        Adasvetel = ComboboxKeresovelTipus.Teteltorzs_CsakSzolgaltatasokkal
    End Enum
#End Region

End Module
