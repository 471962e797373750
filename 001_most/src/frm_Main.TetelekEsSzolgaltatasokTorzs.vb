' Builds the product and service master-data form on top of the generic frm_t_Torzskarbantarto
' maintenance form and opens it in one of three modes. One FormInputElem variable, ffe, is filled
' in and passed to AddFormInputElem once for each field. Any property not reassigned before the
' next call still holds the value the previous field set on ffe. Which fields appear depends on
' table contents, modules checked with pt.VanIlyenModul, company checks, settings read through
' pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan, and the current user's price permissions. Once
' every field is registered, the form is bound to pt_v_t_tetel and opened for adding, for
' modifying, or as a list.
Imports System.Data.SqlClient
Imports System.Drawing.Design
Imports System.Text.Json
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Devart.Data.PostgreSql
Imports ICSharpCode.SharpZipLib
Imports Newtonsoft.Json
Imports vonalkod
Imports most.myPOSTerminal

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' lFelvitel takes precedence over lModositas, and when both are False the form opens as a
    ''' list. nUjTetelID is ByRef here and is handed to Felvitel or Modositas. cUjMegnevezes is used
    ''' only as the preset value of the name field.
    ''' </summary>
    Public Function TetelekEsSzolgaltatasokTorzs(lFelvitel As Boolean, Optional ByRef nUjTetelID As Integer = 0, Optional cUjMegnevezes As String = "", Optional lModositas As Boolean = False) As DialogResult
        ' Marks the main form as busy while the field list is built from several database reads.
        ' Only the list branch at the end of this function calls pt.Dolgozom(Me, False).
        pt.Dolgozom(Me, True)
        Dim Frm_1 As New frm_t_Torzskarbantarto
        ' ffe is reused for every field that follows, so the order of assignments below matters.
        ' Settings such as the tooltip, lKotelezo, lEgyediErtek, lElrejteniAdatlapon and the combo
        ' box properties carry into the next field unless overwritten.
        Dim ffe As New frm_t_Torzskarbantarto.FormInputElem

        Frm_1.Usr_lbl_leiras.Szoveg = "Termék- és szolgáltatástörzs karbantartása."

        ' LIMIT 1 makes this only an existence test. With an empty group table no group field is
        ' added at all, so no mandatory field is added that the user could not fill in.
        If pt.SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_csoport LIMIT 1", False, Nothing).Rows.Count > 0 Then
            ffe.cText = "Tétel csoport"
            ffe.cKontroll = 1
            ffe.cTooltip = "A termék/szolgáltatás csoportja."
            ffe.cComboBox_SqlCommand = "SELECT [Tétel csoport],ID FROM pt_t_tetel_csoport ORDER BY 1"
            ffe.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
            ffe.cComboBox_SqlIdCel = "pt_t_tetel_csoport_id"
            ffe.lCombobox_AlapertelmezettMezoFigyelese = True
            ffe.lKotelezo = True
            Frm_1.AddFormInputElem(ffe)
        End If

        ' Uses the same existence test as the group table: the manufacturer combo and its
        ' mandatory flag appear only if at least one manufacturer row exists.
        If pt.SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_gyartmany LIMIT 1", False, Nothing).Rows.Count > 0 Then
            ffe.cText = "Gyártmány"
            ffe.cKontroll = 1
            ffe.cTooltip = "A termék/szolgáltatás gyártója, szolgáltatója."
            ffe.cComboBox_SqlCommand = "SELECT [Gyártmány],[id] FROM pt_t_tetel_gyartmany ORDER BY 1"
            ffe.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
            ffe.cComboBox_SqlIdCel = "pt_t_tetel_gyartmany_id"
            ffe.lCombobox_AlapertelmezettMezoFigyelese = True
            ffe.lKotelezo = True
            Frm_1.AddFormInputElem(ffe)
        End If

        ' Text field for the name. cKontroll 2 is set together with nTextBox_Maxlength here, as it
        ' is for the other text fields.
        ffe.cText = "Megnevezés"
        ffe.nTextBox_Maxlength = 255
        ffe.cKontroll = 2
        ffe.cTooltip = "A tétel ezzel a névvel szerepel majd a listákon."
        ffe.lKotelezo = True
        If pt_zennotor.lBekapcsolva Then
            ffe.aTextBox_AutoComplete = pt.DataTable2ArrayStr(pt.SQL.Sql2DataTable("SELECT fk_value FROM pt_fk_plant_names ORDER BY fk_value", False, Nothing))
        End If

        ' The name must be unique when the item-selection setting for new documents is
        ' "Megnevezés" or is empty. For example, with the setting "Cikkszám" the branch goes to
        ' Else, and duplicate names are allowed.
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor", "") = "Megnevezés" Or pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor", "") = "" Then
            ffe.lEgyediErtek = True
        Else
            ffe.lEgyediErtek = False
        End If
        ffe.lNyelvekEngedve = True
        ffe.cAlapertelmezett = cUjMegnevezes
        Frm_1.AddFormInputElem(ffe)

        ' Plant-specific fields are added only when pt_zennotor is switched on.
        If pt_zennotor.lBekapcsolva Then
            ffe.cText = "Növény teljes megnevezés"
            ffe.cKontroll = 2
            ffe.lElrejteniAdatlapon = True
            Frm_1.AddFormInputElem(ffe)
            ffe.cText = "Növény méret"
            ffe.nTextBox_Maxlength = 20
            ffe.cKontroll = 2
            ffe.cTooltip = "Az adott növény mérete (ha növény a tétel)."
            ffe.aTextBox_AutoComplete = pt.DataTable2ArrayStr(pt.SQL.Sql2DataTable("SELECT fk_plant_sizes FROM pt_fk_plant_sizes ORDER BY fk_plant_sizes", False, Nothing))
            Frm_1.AddFormInputElem(ffe)
            ffe.cText = "Növény csomagolás"
            ffe.nTextBox_Maxlength = 20
            ffe.cKontroll = 2
            ffe.cTooltip = "Az adott növény csomagolása (ha növény a tétel)."
            ffe.aTextBox_AutoComplete = pt.DataTable2ArrayStr(pt.SQL.Sql2DataTable("SELECT fk_plant_packages FROM pt_fk_plant_packages ORDER BY fk_plant_packages", False, Nothing))
            Frm_1.AddFormInputElem(ffe)
            ffe.cText = "Növény szaporító"
            ffe.cKontroll = 3
            Frm_1.AddFormInputElem(ffe)
            ffe.cText = "Növény formára vágott"
            ffe.cKontroll = 3
            Frm_1.AddFormInputElem(ffe)
        End If

        ' The remark allows up to 3000 characters. It is switched to a multi-line box only when
        ' the setting converts to True through pt.BVal.
        ffe.cText = "Tétel megjegyzés"
        ffe.nTextBox_Maxlength = 3000
        ffe.cKontroll = 2

        If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_TobbSorosHosszutetelMegjegyzesekHasznalata", "")) Then
            ffe.lTextBox_MultiLine = True
        End If
        ffe.cTooltip = "Bizonylatokon a tétel alatt ez a megjegyzés kinyomtatásra kerülhet."
        ffe.lKotelezo = False
        ' Both flags are reset explicitly because the name field before this one set them to
        ' required and possibly unique.
        ffe.lEgyediErtek = False
        Frm_1.AddFormInputElem(ffe)

        ' Cash-register fields need module 45 and at least one cash register whose
        ' pt_t_penztargep_tipus_id is not 1. If either is missing, none of the four fields is
        ' added.
        If pt.VanIlyenModul(45, False) Then
            If pt.SQL.Sql2DataTable("SELECT id FROM pt_t_penztargep WHERE pt_t_penztargep_tipus_id<>1 ", False, Nothing).Rows.Count > 0 Then
                ffe.cText = "Pénztárgépen használva"
                ffe.cTooltip = "Bejelölése esetén a tétel áttöltésre kerül a pénztárgépre, egyébként nem."
                ffe.cKontroll = 3
                Frm_1.AddFormInputElem(ffe)

                ffe.cText = "Pénztárgépen megnevezés"
                ' The 18-character limit matches the tooltip: when left empty, the first 18
                ' characters of the name are used on the receipt.
                ffe.nTextBox_Maxlength = 18
                ffe.cKontroll = 2
                ffe.cTooltip = "A pénztárgéppel kiállított nyugtán ez az elnevezés szerepeljen. Ha üres, akkor a megnevezés első 18 karaktere lesz használva."
                ffe.lKotelezo = False
                Frm_1.AddFormInputElem(ffe)

                ffe.cText = "Pénztárgépen gyorskód"
                ffe.nTextBox_Maxlength = 10
                ffe.cKontroll = 2
                ffe.lKotelezo = False
                ffe.cTooltip = "Pénztárgépen eladáskor billentyűzeten beírható gyors kód."
                ' The quick code and the product code are both unique but optional, because
                ' lKotelezo is False for both.
                ffe.lEgyediErtek = True
                Frm_1.AddFormInputElem(ffe)

                ffe.cText = "Pénztárgépen termékkód"
                ffe.nTextBox_Maxlength = 5
                ffe.cKontroll = 2
                ffe.lKotelezo = False
                ffe.cTooltip = "Pénztárgépen történő azonosításhoz hazsnált kód. Nem kell kitölteni, automatikus."
                ffe.lEgyediErtek = True
                Frm_1.AddFormInputElem(ffe)
            End If
        End If

        ' The EDI code field depends on module 100. Its uniqueness depends on the company check
        ' below.
        If pt.VanIlyenModul(100, False) Then
            ffe.cText = "EDI kód"
            ffe.nTextBox_Maxlength = 50
            ffe.cKontroll = 2
            ffe.cTooltip = "A termék vagy szolgáltatás EDI kódja amellyel a rendelés érkezhet, illetve amivel a számlázás történik."
            ffe.lKotelezo = False
            ' When pt.CegAlviVo() is true, lEgyediErtek keeps the earlier value. That is True if
            ' the cash-register block ran and set it for the quick code, otherwise False from the
            ' remark field.
            If Not pt.CegAlviVo() Then ffe.lEgyediErtek = True
            Frm_1.AddFormInputElem(ffe)
        End If

        ' The classification number is explicitly non-unique, which undoes any uniqueness carried
        ' in from the cash-register or EDI fields.
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VTSZSZJBekapcsolva", "") Then
            ffe.cText = "Besorolási szám"
            ffe.nTextBox_Maxlength = 20
            ffe.cKontroll = 2
            ffe.cTooltip = "VTSZ, SZJ, TESZOR vagy bármilyen egyéb kód."
            ffe.lEgyediErtek = False
            Frm_1.AddFormInputElem(ffe)
        End If

        ' Article numbers are stored upper-case and are unique by default. The second setting
        ' below lifts uniqueness when identical article numbers are allowed.
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata", "") Then
            ffe.cText = "Cikkszám"
            ffe.cKontroll = 2
            ffe.nTextBox_Maxlength = 35
            ' Nothing later resets nTextBox_CharacterCasing, so ffe still holds Upper when the
            ' following text fields are added.
            ffe.nTextBox_CharacterCasing = CharacterCasing.Upper
            ffe.cTooltip = "A termék vagy szolgáltatás azonosítószáma."
            ffe.lEgyediErtek = True
            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata_LehetAzonos", "") Then ffe.lEgyediErtek = False
            ' The result of pt.UA on the item-selection setting is compared with "CIKKSZÁM". Only
            ' on a match is the article number mandatory.
            If pt.UA(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor", ""), -1) = "CIKKSZÁM" Then
                ffe.lKotelezo = True
            Else
                ffe.lKotelezo = False
            End If
            Frm_1.AddFormInputElem(ffe)
        End If

        ' These three fields are registered but hidden on the data sheet. lElrejteniAdatlapon is
        ' set to True again on each one.
        ffe.cText = "Keresztreferencia cikkszámok"
        ffe.cKontroll = 2
        ffe.lElrejteniAdatlapon = True
        Frm_1.AddFormInputElem(ffe)

        ffe.cText = "Partner oldali cikkszámok"
        ffe.cKontroll = 2
        ffe.lElrejteniAdatlapon = True
        Frm_1.AddFormInputElem(ffe)

        ffe.cText = "Képek száma"
        ffe.cKontroll = 2
        ffe.lElrejteniAdatlapon = True
        Frm_1.AddFormInputElem(ffe)

        ' The attached-file count is added only when module 50 is present.
        If pt.VanIlyenModul(50, False) Then
            ffe.cText = "Csatolt fájlok száma"
            ffe.cKontroll = 2
            ffe.lElrejteniAdatlapon = True
            Frm_1.AddFormInputElem(ffe)
        End If

        ' Setting lElrejteniAdatlapon to False here makes this description, and the fields after
        ' it, visible on the data sheet again.
        ffe.cText = "Termék részletes leírása"
        ffe.cKontroll = 7
        ffe.lElrejteniAdatlapon = False
        Frm_1.AddFormInputElem(ffe)

        ' All three barcode fields depend on the barcode setting. The main barcode is unique and
        ' optional.
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VonalkodHasznalata", "") Then
            ffe.cText = "Vonalkód"
            ffe.cKontroll = 2
            ffe.cTooltip = "A termékhez tartozó vonalkód (pztgép esetében max 13 karakter)."
            ' lVonalkodMezo is never set back to False later, so ffe keeps it for the fields added
            ' after this block.
            ffe.lVonalkodMezo = True
            ffe.lEgyediErtek = True
            ffe.lKotelezo = False
            Frm_1.AddFormInputElem(ffe)

            ffe.cText = "Saját vonalkód címke használata"
            ffe.cKontroll = 3
            ffe.cTooltip = "Függetlenül attól, hogy a terméken van vagy nincs gyári vonalkód, saját címkét használjon."
            Frm_1.AddFormInputElem(ffe)

            ' Alternative barcodes are hidden on the data sheet. This also leaves
            ' lElrejteniAdatlapon True for the unit field that follows.
            ffe.cText = "Vonalkódok"
            ffe.cTooltip = "A termékhez tartozó alternatív vonalkódok."
            ffe.cKontroll = 2
            ffe.lElrejteniAdatlapon = True
            Frm_1.AddFormInputElem(ffe)
        End If

        ' The unit of measure is a mandatory drop-down list. Its stored ID goes to
        ' pt_t_mennyisegiegyseg_id.
        ffe.cText = "Mértékegység"
        ffe.cKontroll = 1
        ffe.cTooltip = "A termék/szolgáltatás ezzel a mennyiségi egységgel rögzíthető."
        ffe.cComboBox_SqlCommand = "SELECT [Mértékegység],ID FROM pt_t_mennyisegiegyseg ORDER BY 1"
        ffe.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        ffe.cComboBox_SqlIdCel = "pt_t_mennyisegiegyseg_id"
        ffe.lCombobox_AlapertelmezettMezoFigyelese = True
        ffe.lKotelezo = True
        Frm_1.AddFormInputElem(ffe)

        ' The DRS deposit category is optional and is shown only when the DRS setting converts to
        ' True.
        If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_DRS_bekapcsolva", "")) Then
            ffe.cText = "DRS díjtétel megnevezése"
            ffe.cKontroll = 1
            ffe.cTooltip = "Italcsomagolás visszaváltási rendszer szerinti besorolás."
            ffe.cComboBox_SqlCommand = "SELECT [DRS díjtétel megnevezése],[id] FROM pt_x_drs_palacktipus ORDER BY 1"
            ffe.lCombobox_AlapertelmezettMezoFigyelese = True
            ffe.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
            ffe.cComboBox_SqlIdCel = "pt_x_drs_palacktipus_id"
            ffe.lKotelezo = False
            Frm_1.AddFormInputElem(ffe)
        End If

        ' This checkbox takes over the tooltip slot. According to its own text, a service keeps no
        ' stock.
        ffe.cText = "Szolgáltatás"
        ffe.cKontroll = 3
        ffe.cTooltip = "Ha szolgáltatás, akkor arról nem vezet készletet, készlet listákon nem jelenik meg, készlete elvileg végtelen."
        Frm_1.AddFormInputElem(ffe)

        If pt.VanIlyenModul(40, False) Then
        End If

        ffe.cText = "Közvetített szolgáltatás"
        ffe.cKontroll = 3
        ffe.cTooltip = "NAV adatszolgáltatáshoz szükséges ezt a mezőt megfelelően beállítani."
        Frm_1.AddFormInputElem(ffe)

        ' The currency list selects a constant 0 as its second column. The entries differ only by
        ' name, and DISTINCT removes currency names repeated across bank accounts.
        ffe.cText = "Pénznem"
        ffe.lKotelezo = True
        ffe.cKontroll = 1
        ffe.cTooltip = "Az egységár ebben a pénznemben lesz megadva. Bizonylat készítésekor az átváltás a bizonylat pénznemére automatikusan megtörténik."
        ffe.cComboBox_SqlCommand = "SELECT DISTINCT [Pénznem],0 FROM pt_t_penznemekesbankszamlak WHERE [Aktív]=TRUE ORDER BY [Pénznem]"
        ffe.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        Frm_1.AddFormInputElem(ffe)

        ' The first row of pt.dtPt_v_t_felhasznalo supplies the current user's permissions. Users
        ' with purchase prices hidden do not get this field at all.
        If Not pt.dtPt_v_t_felhasznalo.Rows(0)("Beszerzési árak elrejtése") Then
            ffe.cText = "Beszerzési nettó egységár"
            ffe.cKontroll = 4
            ffe.cTooltip = "A tétel beszerzési nettó ára."
            ' The field exists but is read-only unless the user may change purchase prices. Its
            ' range is 0 to 9999999999, with pt.nEgységárTizedesekSzáma decimals.
            ffe.lReadOnly = Not pt.BVal(pt.dtPt_v_t_felhasznalo.Rows(0)("Beszerzési árat módosíthat"))
            ffe.nNumericUpDown_Min = 0
            ffe.nNumericUpDown_Max = 9999999999
            ffe.nNumericUpDown_DecimalPlaces = pt.nEgységárTizedesekSzáma
            Frm_1.AddFormInputElem(ffe)
        End If

        ' Unlike the purchase price, the net selling price may go as low as -999999999. It is
        ' read-only without the selling-price permission.
        ffe.cText = "Eladási nettó egységár"
        ffe.cKontroll = 4
        ffe.cTooltip = "A termék vagy szolgáltatás nettó listaára. Kedvezmény mértéke számlázáskor megadható."
        ffe.lReadOnly = Not pt.BVal(pt.dtPt_v_t_felhasznalo.Rows(0)("Eladási árat módosíthat"))
        ffe.nNumericUpDown_Min = -999999999
        ffe.nNumericUpDown_Max = 9999999999
        ffe.nNumericUpDown_DecimalPlaces = pt.nEgységárTizedesekSzáma
        Frm_1.AddFormInputElem(ffe)


        ' A hidden numeric field. It keeps the read-only flag and range just set for the net
        ' selling price.
        ffe.cText = "Mennyiségi kedvezmény sávok száma"
        ffe.cKontroll = 4
        ffe.lElrejteniAdatlapon = True
        Frm_1.AddFormInputElem(ffe)

        ' The official list price is added only for companies for which pt.CegObnoVik or
        ' pt.CegQuaviNix returns True. It uses the same permission as the selling price.
        If pt.CegObnoVik() Or pt.CegQuaviNix() Then
            ffe.cText = "Hivatalos listaár"
            ffe.cKontroll = 4
            ffe.cTooltip = "A termék vagy szolgáltatás hivatalos listaára."
            ffe.lReadOnly = Not pt.BVal(pt.dtPt_v_t_felhasznalo.Rows(0)("Eladási árat módosíthat"))
            ffe.nNumericUpDown_Min = 0
            ffe.nNumericUpDown_Max = 9999999999
            ffe.nNumericUpDown_DecimalPlaces = pt.nEgységárTizedesekSzáma
            Frm_1.AddFormInputElem(ffe)
        End If

        ffe.cText = "ÁFA neve"
        ffe.cKontroll = 1
        ffe.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        ffe.cComboBox_SqlIdCel = "pt_t_afakulcs_id"
        ffe.cComboBox_SqlCommand = "SELECT [ÁFA neve],[id] FROM pt_t_afakulcs WHERE [Aktív]=TRUE ORDER BY [ÁFA neve]"
        ffe.lKotelezo = True
        ffe.cTooltip = "A termék jellemző ÁFA kulcsa, bizonylat készítésekor ettől eltérő ÁFA kulcs is használható."
        ' Reads the active VAT rate flagged as default to preset the combo box. If no such row
        ' exists, cAlapertelmezett is left as it was.
        Dim dt01 As DataTable = pt.SQL.Sql2DataTable("SELECT [ÁFA neve] FROM pt_t_afakulcs WHERE [Aktív]=TRUE AND [Alapértelmezett]=TRUE", False, Nothing)
        If dt01.Rows.Count > 0 Then ffe.cAlapertelmezett = pt.Strim(dt01.Rows(0)(0), "", False)
        ' The table is disposed of right after its single value is read, because nothing else uses
        ' it.
        dt01.Dispose()
        Frm_1.AddFormInputElem(ffe)

        ' Only the label and the hidden flag change, so this hidden VAT-rate field keeps the combo
        ' settings of the VAT-name field above.
        ffe.cText = "ÁFA kulcs"
        ffe.lElrejteniAdatlapon = True
        Frm_1.AddFormInputElem(ffe)

        ' The gross price has the same range and permission as the net price but is excluded from
        ' import. lElrejteniImportban is never set back to False afterwards.
        ffe.cText = "Eladási bruttó egységár"
        ffe.cKontroll = 4
        ffe.cTooltip = "A termék vagy szolgáltatás bruttó listaára. Kedvezmény mértéke számlázáskor megadható."
        ffe.lReadOnly = Not pt.BVal(pt.dtPt_v_t_felhasznalo.Rows(0)("Eladási árat módosíthat"))
        ffe.nNumericUpDown_Min = -999999999
        ffe.nNumericUpDown_Max = 9999999999
        ffe.nNumericUpDown_DecimalPlaces = pt.nEgységárTizedesekSzáma
        ffe.lElrejteniImportban = True
        Frm_1.AddFormInputElem(ffe)

        ' The data-erasure-code checkbox appears only when its feature setting converts to True.
        If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_AdattorloKodFunkcioBekapcsolasa", "")) Then
            ffe.cText = "Adattörlő kód használata"
            ffe.cKontroll = 3
            ffe.cTooltip = "A tétel tartós adathordozó, 726/2020. (XII. 31.) Korm. rendelet alapján."
            Frm_1.AddFormInputElem(ffe)
        End If

        ' Stock-related fields all require module 40. Within that module, each optional group
        ' depends on its own setting.
        If pt.VanIlyenModul(40, False) Then
            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_EgysegnyiMertekegysegEsMennyisegeKezeléseTetelhez", "") Then
                ffe.cText = "Csomagolási egység mértékegység"
                ffe.cKontroll = 1
                ffe.cTooltip = "A termék csomagban található mennyiségi egysége. Árcímke nyomtatáskor például."
                ffe.cComboBox_SqlCommand = "SELECT [Mértékegység],[id] FROM pt_t_mennyisegiegyseg ORDER BY [Mértékegység]"
                ffe.cComboBox_SqlIdCel = "Csomagolási egység mértékegység pt_t_mennyisegiegyseg_id"
                ffe.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
                ffe.lKotelezo = False
                Frm_1.AddFormInputElem(ffe)

                ffe.cText = "Csomagolási egység mennyiség"
                ffe.cKontroll = 4
                ffe.nNumericUpDown_DefaultValue = 1
                ffe.nNumericUpDown_Min = 0
                ffe.nNumericUpDown_Min = 0
                ffe.nNumericUpDown_Max = 99999999
                ffe.nNumericUpDown_DecimalPlaces = 4
                ffe.cTooltip = "A termék csomagban található mennyiségisége. Árcímke nyomtatáskor például."
                ffe.lKotelezo = False
                Frm_1.AddFormInputElem(ffe)
            End If

            ' Serial-number handling needs pt.lGyariszamFunkciokMehetnek and the setting together.
            ' VB's And evaluates both sides.
            If pt.lGyariszamFunkciokMehetnek And pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata", "") Then
                ffe.cText = "Gyári szám használata"
                ffe.cKontroll = 3
                ffe.cTooltip = "Tétel mozgatásakor gyáriszámok kezelése kötelezően."
                Frm_1.AddFormInputElem(ffe)
            End If

            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese", "") Then
                ffe.cText = "Lejárati dátum kezelése"
                ffe.cKontroll = 3
                ffe.cTooltip = "Tétel mozgatásakor lejárati dátum kezelése kötelezően."
                Frm_1.AddFormInputElem(ffe)
            End If

            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_LOTkezelese", "") Then
                ffe.cText = "LOT kezelése"
                ffe.cKontroll = 3
                ffe.cTooltip = "Tétel mozgatásakor LOT kezelése kötelezően."
                Frm_1.AddFormInputElem(ffe)
            End If
            ' The stock minimum and the suggested stock quantity are always added when module 40
            ' is present. Both take two decimals and run from 0 to 9999999999.
            ffe.cText = "Készlet minimum"
            ffe.cKontroll = 4
            ffe.cTooltip = "Raktárak összes készletének minimum értéke ezen tételből."
            ffe.nNumericUpDown_Min = 0
            ffe.nNumericUpDown_Max = 9999999999
            ffe.nNumericUpDown_DecimalPlaces = 2
            Frm_1.AddFormInputElem(ffe)

            ffe.cText = "Javasolt készlet mennyiség"
            ffe.cKontroll = 4
            ffe.cTooltip = "Beszerzés esetén erre a mennyiségre célszerű feltölteni a készletet."
            ffe.nNumericUpDown_Min = 0
            ffe.nNumericUpDown_Max = 9999999999
            ffe.nNumericUpDown_DecimalPlaces = 2
            Frm_1.AddFormInputElem(ffe)

            ' Unit weight depends on the weight setting and allows four decimals.
            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_SulyMertekegyseg", "") Then
                ffe.cText = "Egységsúly"
                ffe.cKontroll = 4
                ffe.cTooltip = "Egy egységnyi termék súlya."
                ffe.nNumericUpDown_Min = 0
                ffe.nNumericUpDown_Max = 9999999999
                ffe.nNumericUpDown_DecimalPlaces = 4
                Frm_1.AddFormInputElem(ffe)
            End If
        End If

        ' No cKontroll is set here, so this hidden field keeps the control kind of whichever field
        ' was added last.
        ffe.cText = "Mennyiségi kedvezmény lépcsők száma"
        ffe.lElrejteniAdatlapon = True
        Frm_1.AddFormInputElem(ffe)

        ffe.cText = "Utolsó módosítás időpontja"
        ffe.cKontroll = 8
        ffe.lElrejteniAdatlapon = True
        Frm_1.AddFormInputElem(ffe)

        ffe.cText = "Eladási nettó egységár utoljára módosítva"
        ffe.cKontroll = 8
        ffe.lElrejteniAdatlapon = True
        Frm_1.AddFormInputElem(ffe)

        ' The domestic and foreign ledger account numbers are optional text fields of up to 20
        ' characters.
        ffe.cText = "Főkönyvi szám belföldre"
        ffe.cKontroll = 2
        ffe.nTextBox_Maxlength = 20
        ffe.lKotelezo = False
        Frm_1.AddFormInputElem(ffe)

        ffe.cText = "Főkönyvi szám külföldre"
        ffe.cKontroll = 2
        ffe.nTextBox_Maxlength = 20
        ffe.lKotelezo = False
        Frm_1.AddFormInputElem(ffe)

        ' The default supplier uses control kind 9 with cComboboxKeresovelTipus 0. Its ID goes to
        ' the "Alapértelmezett beszállító pt_t_ugyfel_id" target. Uniqueness is switched off,
        ' since many items can share one supplier.
        ffe.cText = "Alapértelmezett beszállító számlázási név"
        ffe.cKontroll = 9
        ffe.cComboboxKeresovelTipus = 0
        ffe.cTooltip = "A tétel alapértelmezett beszerzési forrása."
        ffe.cComboBox_SqlIdCel = "Alapértelmezett beszállító pt_t_ugyfel_id"
        ffe.lKotelezo = False
        ffe.lEgyediErtek = False
        ffe.nTextBox_Maxlength = 50
        Frm_1.AddFormInputElem(ffe)

        ffe.cText = "Aktív"
        ffe.cKontroll = 3
        Frm_1.AddFormInputElem(ffe)

        ' Web-shop fields appear when module 105 is present, pt_zennotor is on, or a web shop is
        ' configured. VB's Or evaluates all three checks.
        If pt.VanIlyenModul(105, False) Or pt_zennotor.lBekapcsolva Or pt_webaruhaz_illesztes.VanbeallitvaWebshop() Then
            ffe.cText = "Webáruház"
            ffe.cKontroll = 6
            Frm_1.AddFormInputElem(ffe)

            ffe.cText = "Webáruházban megjelenik"
            ffe.cKontroll = 3
            ffe.cTooltip = "Bekapcsolása esetén a tétel a webáruházban is megjelenik."
            Frm_1.AddFormInputElem(ffe)

            ' The category combo is added only if at least one category exists. Empty category
            ' names are filtered out of the list.
            If pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel_katagoria LIMIT 1", False, Nothing).Rows.Count > 0 Then
                ffe.cText = "Kategória besorolás"
                ffe.cKontroll = 1
                ffe.cTooltip = "Webáruházban a termék ezen kategóra alatt lesz besorolva."
                ffe.cComboBox_SqlCommand = "SELECT DISTINCT [Kategória besorolás],[id] FROM pt_t_tetel_katagoria WHERE [Kategória besorolás]<>'' ORDER BY [Kategória besorolás]"
                ' DropDown, unlike DropDownList, also lets the user type text that is not in the
                ' list.
                ffe.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDown
                ffe.cComboBox_SqlIdCel = "pt_t_tetel_katagoria_id"
                ffe.lKotelezo = False
                Frm_1.AddFormInputElem(ffe)
            End If

            ' With pt_zennotor on, the tooltip gets an extra sentence appended. The hidden flags
            ' are reset so the web price shows on both the sheet and the grid.
            ffe.cText = "Eladási nettó egységár weben"
            ffe.cKontroll = 4
            ffe.cTooltip = "A termék vagy szolgáltatás nettó listaára webáruházban."
            If pt_zennotor.lBekapcsolva Then ffe.cTooltip &= " Ez a beállítás a növénykeresőre nem vonatkozik!"
            ffe.lReadOnly = Not pt.BVal(pt.dtPt_v_t_felhasznalo.Rows(0)("Eladási árat módosíthat"))
            ffe.nNumericUpDown_Min = -999999999
            ffe.nNumericUpDown_Max = 9999999999
            ffe.nNumericUpDown_DecimalPlaces = pt.nEgységárTizedesekSzáma
            ffe.lElrejteniAdatlapon = False
            ffe.lElrejteniGridben = False

            Frm_1.AddFormInputElem(ffe)

            ffe.cText = "Eladási bruttó egységár weben"
            ffe.cKontroll = 4
            ffe.cTooltip = "A termék vagy szolgáltatás bruttó listaára webáruházban."
            If pt_zennotor.lBekapcsolva Then ffe.cTooltip &= " Ez a beállítás a növénykeresőre nem vonatkozik!"
            ffe.lReadOnly = Not pt.BVal(pt.dtPt_v_t_felhasznalo.Rows(0)("Eladási árat módosíthat"))
            ffe.nNumericUpDown_Min = -999999999
            ffe.nNumericUpDown_Max = 9999999999
            ffe.nNumericUpDown_DecimalPlaces = pt.nEgységárTizedesekSzáma
            ffe.lElrejteniAdatlapon = False
            ffe.lElrejteniGridben = False
            ffe.lElrejteniImportban = True
            Frm_1.AddFormInputElem(ffe)

            ' The maximum displayed quantity is a whole number whose default equals its own
            ' maximum, 99999999.
            ffe.cText = "Maximum megjeleníthető mennyiség"
            ffe.cKontroll = 4
            ffe.nNumericUpDown_DecimalPlaces = 0
            ffe.nNumericUpDown_Min = 0
            ffe.nNumericUpDown_Max = 99999999
            ffe.nNumericUpDown_DefaultValue = ffe.nNumericUpDown_Max
            ffe.cTooltip = "Maximum mekkora mennyiséget jelenítsen meg a webáruházban."
            Frm_1.AddFormInputElem(ffe)

            ' nNumericUpDown_DefaultValue is not reassigned, so ffe still holds 99999999 from the
            ' maximum field when this one is added.
            ffe.cText = "Minimum megjeleníthető mennyiség"
            ffe.cKontroll = 4
            ffe.nNumericUpDown_DecimalPlaces = 0
            ffe.nNumericUpDown_Min = 0
            ffe.nNumericUpDown_Max = 99999999
            ffe.cTooltip = "Ezen mennyiség alatt nem jelenik meg a webáruházban."
            Frm_1.AddFormInputElem(ffe)
        End If

        ' The ADR fields depend on module 75. Control kind 6 also opens the web shop and NETA
        ' groups.
        If pt.VanIlyenModul(75, False) Then
            ffe.cKontroll = 6
            ffe.cText = "ADR"
            Frm_1.AddFormInputElem(ffe)

            ffe.cKontroll = 1
            ' UN numbers come from pt_t_adr_un_szamok in an editable drop-down. Their ID goes to
            ' pt_t_adr_un_szamok_id.
            ffe.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDown
            ffe.cText = "UN-szám"
            ffe.cComboBox_SqlCommand = "SELECT [UN-szám],[id] FROM pt_t_adr_un_szamok ORDER BY [UN-szám]"
            ffe.cComboBox_SqlIdCel = "pt_t_adr_un_szamok_id"
            ffe.lComboBox_NeValasszaKiAzEgyLehetsegesElemet = True
            Frm_1.AddFormInputElem(ffe)

            ffe.cKontroll = 4
            ffe.cText = "ADR egység súlya (kg vagy liter)"
            ffe.cTooltip = "Egy mennyiségi egység nettó súlya, például 1 kanna 5 kg."
            ffe.nNumericUpDown_DecimalPlaces = 4
            ffe.nNumericUpDown_Min = 0
            ffe.nNumericUpDown_Max = 99999999
            ' The ADR unit weight is mandatory when the ADR group is present, with four decimals
            ' from 0 to 99999999.
            ffe.lKotelezo = True
            ffe.lComboBox_NeValasszaKiAzEgyLehetsegesElemet = True
            Frm_1.AddFormInputElem(ffe)
        End If

        ' The NETA quantity and rate fields are optional, with two decimals each, and appear only
        ' when the NETA setting is on.
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_NETA_bekapcsolva", "") Then
            ffe.cKontroll = 6
            ffe.cText = "NETA"
            Frm_1.AddFormInputElem(ffe)

            ffe.cText = "NETA számításhoz termékegység mennyisége"
            ffe.cKontroll = 4
            ffe.nNumericUpDown_DecimalPlaces = 2
            ffe.nNumericUpDown_Min = 0
            ffe.nNumericUpDown_Max = 99999999
            ffe.cTooltip = "Termék nettó súlya Kg-ban, vagy mennyisége literben."
            ffe.lKotelezo = False
            Frm_1.AddFormInputElem(ffe)

            ffe.cText = "NETA mértéke"
            ffe.cKontroll = 4
            ffe.nNumericUpDown_DecimalPlaces = 2
            ffe.nNumericUpDown_Min = 0
            ffe.nNumericUpDown_Max = 99999999
            ffe.cTooltip = "Tételhez Kg/l-hez tartozó NETA mértéke."
            ffe.lKotelezo = False
            Frm_1.AddFormInputElem(ffe)
        End If

        ' The identifier columns are registered but hidden on the data sheet.
        ffe.cText = "Tétel ID"
        ffe.lElrejteniAdatlapon = True
        Frm_1.AddFormInputElem(ffe)

        ffe.cText = "pt_t_tetel_id"
        ffe.lElrejteniAdatlapon = True
        Frm_1.AddFormInputElem(ffe)

        ' lElrejteniAdatlapon is still True from the previous field, so "id" is hidden as well.
        ffe.cText = "id"
        Frm_1.AddFormInputElem(ffe)

        ' The finished field list is bound to the pt_v_t_tetel view.
        Frm_1.cSqlTableName = "pt_v_t_tetel"
        ' Turns on group modification for the first entry of k_mind on this form.
        Frm_1.k_mind(0).lEzenFormonCsoportosModositasMegengedett = True
        Frm_1.Usr_datagridview1.lDatumotIdovelIrjaKi = True
        ' Runs after all standard fields are registered and before the form opens in any of the
        ' three modes.
        pt_crm.EgyediMezokKipakolasaHaVannak(Frm_1)

        ' Add and modify mode return the dialog result of Felvitel or Modositas directly.
        If lFelvitel Then
            Return Frm_1.Felvitel(nUjTetelID, "Felvitel")
        ElseIf lModositas Then
            Return Frm_1.Modositas(nUjTetelID, "Módosítás")
        Else
            ' List mode shows the form through pt.ShowForm, clears the busy state and always
            ' returns DialogResult.OK.
            pt.ShowForm(Frm_1, Frm_1.ToolTip1, Me, TételekÉsSzolgáltatásokToolStripMenuItem, False, True)
            pt.Dolgozom(Me, False)
            Return DialogResult.OK
        End If

    End Function

End Class
