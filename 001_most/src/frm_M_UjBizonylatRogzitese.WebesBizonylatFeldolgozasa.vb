' Turns an order received from an outside web source, held in WebesBizonylat, into a saved
' document on this form, driving the import in one pass while frmDolgW shows progress. It finds or
' creates the customer and updates its data, fills the header fields (dates, languages, payment
' mode, closing texts), then has FejlecLetrehozasaVagyModositasa create the header, whose id in
' nPt_m_bizonylat_fej_id every item row links to. Each item is checked against the unit, VAT and
' currency tables, matched to or added to the item master, given a source warehouse, and written
' as one or more rows split by lot. Any failed check closes the progress window and leaves the sub
' early, so later steps do not run.
Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form


    Public Sub WebesBizonylatfeldolgozasa_dolgozz()

        Dim lMegvolt As Integer = 0
        Dim ParanCs As String
        Dim ParamCsMez As String
        Dim ParamOsszefuz As String
        Dim drUgyfel As DataTable
        Dim cTmpSorszam As String
        ' The URL is checked after the file name, so when both are filled the text box ends up
        ' showing the URL.
        If pt.Strim(WebesBizonylat.cBeolvasottFileNeve, "", False) <> "" Then _
            txt_AdatatadoFileNeveVagyUrl.Text = WebesBizonylat.cBeolvasottFileNeve
        If pt.Strim(WebesBizonylat.cLekertUrl, "", False) <> "" Then _
            txt_AdatatadoFileNeveVagyUrl.Text = WebesBizonylat.cLekertUrl
        frmDolgW.Kiir("Ügyfél adatok ellenőrzése...")
        ' The customer is searched in priority order: tax number, then community tax number, then
        ' customer code, and only when all three are empty by billing name plus billing address.
        ' Each query looks only at active customers and takes the first match.
        If pt.Strim(WebesBizonylat.Vevo.EgyebVevoAdatok.cAdoszam, "", False) <> "" Then
            drUgyfel = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [Adószám]='" & pt.SqlT(WebesBizonylat.Vevo.EgyebVevoAdatok.cAdoszam) & "' AND [Aktív]=TRUE LIMIT 1")
        Else
            If pt.Strim(WebesBizonylat.Vevo.EgyebVevoAdatok.cAdoszam_kozossegi, "", False) <> "" Then
                drUgyfel = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [Adószám közösségi]='" & pt.SqlT(WebesBizonylat.Vevo.EgyebVevoAdatok.cAdoszam_kozossegi) & "' AND [Aktív]=TRUE LIMIT 1")
            Else
                If pt.Strim(WebesBizonylat.Vevo.EgyebVevoAdatok.cUgyfelkod, "", False) <> "" Then
                    drUgyfel = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [Ügyfélkód]='" & pt.SqlT(WebesBizonylat.Vevo.EgyebVevoAdatok.cUgyfelkod) & "' AND [Aktív]=TRUE LIMIT 1")
                Else
                    drUgyfel = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [Számlázási név]='" & pt.SqlT(WebesBizonylat.Vevo.SzamlazasiCim.cNev) & "' AND [Számlázási cím]='" & pt.SqlT(WebesBizonylat.Vevo.SzamlazasiCim.cCim) & "' AND [Aktív]=TRUE LIMIT 1")
                End If
            End If
        End If
        ' These three strings are joined at the call below. ParanCs holds the INSERT or UPDATE
        ' head, ParamCsMez holds the column list shared by both, and ParamOsszefuz holds the WHERE
        ' clause used only for an update.
        ParanCs = "" ' Paraméter mező értéke
        ParamCsMez = "" ' paraméterek mező neveopboi
        ParamOsszefuz = "" '"WHERE és SET"
        With WebesBizonylat.Vevo
            ' Phone and email are included only when they are non-empty, so an update keeps the
            ' stored values when the web data leaves them blank. Every other field is always
            ' written, even when empty. Each optional fragment carries its own trailing comma, and
            ' the last column has none, so the list stays valid whether or not they are present.
            ParamCsMez = "[Ügyfélkód]='" & pt.SqlT(.EgyebVevoAdatok.cUgyfelkod) & "'," &
                         "[Számlázási név]='" & pt.SqlT(.SzamlazasiCim.cNev) & "'," &
                         "[Adószám]='" & pt.SqlT(.EgyebVevoAdatok.cAdoszam) & "'," &
                         "[Csoportazonosító szám]='" & pt.SqlT(.EgyebVevoAdatok.cAdoszam_csoportazonosito) & "'," &
                         "[Adószám közösségi]='" & pt.SqlT(.EgyebVevoAdatok.cAdoszam_kozossegi) & "'," &
                         "[Számlázási település]='" & pt.SqlT(.SzamlazasiCim.cTelepules) & "'," &
                         "[Számlázási irányítószám]='" & pt.SqlT(.SzamlazasiCim.cIrszam) & "'," &
                         "[Számlázási ország]='" & pt.SqlT(.SzamlazasiCim.cOrszag) & "'," &
                         "[Számlázási cím]='" & pt.SqlT(.SzamlazasiCim.cCim) & "'," &
                         "[Postázási név]='" & pt.SqlT(.PostazasiCim.cNev) & "'," &
                         "[Postázási település]='" & pt.SqlT(.PostazasiCim.cTelepules) & "'," &
                         "[Postázási irányítószám]='" & pt.SqlT(.PostazasiCim.cIrszam) & "'," &
                         "[Postázási ország]='" & pt.SqlT(.PostazasiCim.cOrszag) & "'," &
                         "[Postázási cím]='" & pt.SqlT(.PostazasiCim.cCim) & "'," &
                         "[Kapcsolattartó neve]='" & pt.SqlT(.EgyebVevoAdatok.cKapcsolattarto) & "'," &
                         IIf(.EgyebVevoAdatok.cTel <> "", "[Telefon]='" & pt.SqlT(.EgyebVevoAdatok.cTel) & "',", "") &
                         "[Fax]='" & pt.SqlT(.EgyebVevoAdatok.cFax) & "'," &
                         IIf(.EgyebVevoAdatok.cEmail <> "", "[Email]='" & pt.SqlT(.EgyebVevoAdatok.cEmail) & "',", "") &
                         "[Ügyfél bankszámla száma]='" & pt.SqlT(.EgyebVevoAdatok.cBankszamlaszam) & "'," &
                         "[Ügyfél bank neve]='" & pt.SqlT(.EgyebVevoAdatok.cBankNeveEsCime) & "'," &
                         "[Ügyfél bank SWIFT]='" & pt.SqlT(.EgyebVevoAdatok.cSWIFT) & "'," &
                         "[Ügyfél bank IBAN]='" & pt.SqlT(.EgyebVevoAdatok.cIBAN) & "'," &
                         "[Főkönyvi szám]='" & pt.SqlT(.EgyebVevoAdatok.cFokonyviSzam, -1, 20) & "'"
        End With
        ' Ha nincs vevő:
        If (drUgyfel.Rows.Count = 0) Then
            ' For a new customer the fixed defaults come first, each ending in a comma, and the
            ' shared column list follows. The note records the import time taken from Now().
            ParanCs = ""
            ParanCs = ParanCs & "INSERT INTO pt_t_ugyfel SET "
            ParanCs = ParanCs & "[Megjegyzés megjelenítése bizonylat készítésekor]=FALSE,"
            ParanCs = ParanCs & "[Megjegyzés]='Adatátvétellel külső rendszerből: " & Now() & ".',"
            ParanCs = ParanCs & "[Ügyfél példány küldése emailben]=FALSE,"
            ParanCs = ParanCs & "[Elektronikus számla kiállítása]=FALSE,"
            ParanCs = ParanCs & "[Kedvezmény százaléka]=0,"
            ParanCs = ParanCs & "[Alapértelmezett fizetési mód kötelező használata]=FALSE,"
            ParanCs = ParanCs & "[Alapértelmezett fizetési mód id]=0,"
            ParanCs = ParanCs & "[Alapértelmezett fizetési határidő napokban]=0,"
            ParanCs = ParanCs & "[Aktív]=TRUE,"
        Else
            ' For an existing customer the row is addressed by the id of the first row the lookup
            ' returned.
            ParanCs = "UPDATE pt_t_ugyfel SET "
            ParamOsszefuz = "WHERE [id]=" & drUgyfel.Rows(0)("id") & " "
            If pt.BVal(WebesBizonylat.lLetezoUgyfeletNeModositsa) Then
                ' Adding 1=2 makes the WHERE clause false, so the UPDATE runs but changes no row,
                ' leaving the existing customer's data as it was.
                ParamOsszefuz = ParamOsszefuz & " AND 1=2 "  ' Ha nem módosíthat létező vevő adatain:
            End If
        End If
        pt.SQL.Sql2Execute(ParanCs & ParamCsMez & ParamOsszefuz, , lMegvolt, True, , , , "id")
        ' When lMegvolt is zero or negative after the call, the id of the customer found by the
        ' lookup is used instead. That fallback needs the lookup to have returned a row.
        If lMegvolt <= 0 Then
            lMegvolt = drUgyfel.Rows(0)("id")
        End If
        ' The combo is refilled so that a newly inserted customer appears in it, and it is then
        ' selected by id. lLoaded is set before the selection handler is called directly, so
        ' whatever the handler derives from the chosen customer runs now and not on a later user
        ' change.
        pt.FillUgyfelCombo(cmb_Ugyfel)
        pt.CmbSelectByValue(cmb_Ugyfel.cmb_Kivalaszt, lMegvolt)
        lLoaded = True
        cmb_Ugyfel_SelectedValueChanged(cmb_Ugyfel, EventArgs.Empty)
        frmDolgW.Kiir("Számla fejléc adatok...")
        dtp_TeljesitesDatuma.value = Now
        ' An unset Date has year 1, so a year above 1 means a date came from the web. Otherwise
        ' the current time set just before stays in place.
        If WebesBizonylat.SzamlaParameterek.dTeljesitesDatuma.Year > 1 Then _
            dtp_TeljesitesDatuma.value = WebesBizonylat.SzamlaParameterek.dTeljesitesDatuma
        '   Nyelv:
        cmb_NyelvElsodleges.Text = "HUN"
        ' The secondary language is matched by exact text. If it is not found, or if it equals the
        ' primary language, the first entry is selected instead.
        cmb_NyelvMasodlagos.SelectedIndex = cmb_NyelvMasodlagos.FindStringExact(WebesBizonylat.SzamlaParameterek.cMasodlagosNyelv)
        If cmb_NyelvMasodlagos.SelectedIndex < 0 Then
            cmb_NyelvMasodlagos.SelectedIndex = 0
        Else
            If cmb_NyelvElsodleges.Text = cmb_NyelvMasodlagos.Text Then
                cmb_NyelvMasodlagos.SelectedIndex = 0
            End If
        End If
        ' A non-empty primary language other than HUN replaces HUN, and the secondary language
        ' text is then set straight from the input, skipping the checks above.
        If WebesBizonylat.SzamlaParameterek.cElsodlegesNyelv <> "" Then
            If WebesBizonylat.SzamlaParameterek.cElsodlegesNyelv <> "HUN" Then
                cmb_NyelvElsodleges.Text = WebesBizonylat.SzamlaParameterek.cElsodlegesNyelv
                cmb_NyelvMasodlagos.Text = WebesBizonylat.SzamlaParameterek.cMasodlagosNyelv
            End If
        End If
        pt.SQL.Sql2ComboBox("SELECT [Fizetési mód],[id] FROM pt_t_fizetesimod ORDER BY 1", cmb_FizetesiMod, , , , "Összes")
        ' The payment mode matches on an exact case-insensitive name or on a remark that contains
        ' the given text. LIMIT 2 lets an ambiguous value be detected, because a mode is selected
        ' only when exactly one active row matches.
        Dim drFetesMod As DataTable = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_fizetesimod WHERE [Aktív]=TRUE AND ([Fizetési mód] ILIKE '" & pt.SqlT(pt.Strim(WebesBizonylat.SzamlaParameterek.cFizetesiMod)) & "' OR [Megjegyzés] ILIKE '%" & pt.SqlT(pt.Strim(WebesBizonylat.SzamlaParameterek.cFizetesiMod)) & "%') LIMIT 2")
        If drFetesMod.Rows.Count = 1 Then
            pt.CmbSelectByValue(cmb_FizetesiMod, drFetesMod.Rows(0)("id"))
        End If
        ' When no payment mode ends up selected, the error is shown on the combo, the progress
        ' window is closed and the busy state is cleared. The import then stops before any header
        ' is created.
        If cmb_FizetesiMod.SelectedIndex < 0 Then
            pt.SetError(cmb_FizetesiMod, ErrorProvider1, "Ismeretlen vagy nem aktív fizetési mód: " & WebesBizonylat.SzamlaParameterek.cFizetesiMod)
            frmDolgW.Close()
            pt.Dolgozom(Me, False)
            Exit Sub
        End If
        If WebesBizonylat.SzamlaParameterek.dFizetesiHatarido.Year > 1 Then _
            dtp_FizetesiHatarido.value = WebesBizonylat.SzamlaParameterek.dFizetesiHatarido
        If pt.Strim(WebesBizonylat.SzamlaParameterek.cRendelesSorszama, "", False) <> "" Then _
            txt_VevoirendelesSorszama.Text = WebesBizonylat.SzamlaParameterek.cRendelesSorszama
        ' With no progress window at this point, the import stops quietly here, because the
        ' following steps write to that window.
        If IsNothing(frmDolgW) Then
            Exit Sub
        End If
        frmDolgW.Kiir("Bizonylatzáró szövegek...")
        txt_BizonylatMegjegyzes.Text = WebesBizonylat.SzamlaParameterek.cBizonylatMegjegyzes
        If WebesBizonylat.SzamlaParameterek.cFejlecSzoveg <> "" Then _
            Usr_BizonylatTargya.RichTextBox1.Text = WebesBizonylat.SzamlaParameterek.cFejlecSzoveg
        ' Closing text sent from the web replaces the box content. The flag can then append the
        ' default invoice closing text after it.
        If WebesBizonylat.SzamlaParameterek.cBizonylatZaroSzoveg <> "" Then
            usr_RichTextBox1.RichTextBox1.Text = WebesBizonylat.SzamlaParameterek.cBizonylatZaroSzoveg
            If pt.BVal(WebesBizonylat.lAlapertelmezettZaroszovegHozzaAdasa) Then
                Dim drz As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylatzaroszovegek WHERE [pt_x_bizonylattipus_id]=" & pt.Biztip.Szamla & " And [Alapértelmezett]=TRUE LIMIT 1")
                If drz.Rows.Count = 1 Then
                    ' The current content is first saved as RTF through SelectAll and SelectedRtf,
                    ' then the box is emptied and rebuilt as the web text, a line break and the
                    ' default text. Saving before clearing is what keeps the web text.
                    usr_RichTextBox1.RichTextBox1.SelectAll()
                    Dim cx_rtf As String = usr_RichTextBox1.RichTextBox1.SelectedRtf
                    Dim cu_rtf As String = pt.Sql2Rtf(drz.Rows(0)("Szöveg"))
                    usr_RichTextBox1.RichTextBox1.Text = ""
                    usr_RichTextBox1.RichTextBox1.Rtf = ""
                    usr_RichTextBox1.RichTextBox1.SelectedRtf = cx_rtf
                    usr_RichTextBox1.RichTextBox1.AppendText(vbCrLf)
                    usr_RichTextBox1.RichTextBox1.SelectedRtf = cu_rtf
                End If
            End If
        Else
            ' With no closing text in the input, the default closing text is loaded only for the
            ' invoice type or an empty type. Other types leave the box unchanged.
            If (WebesBizonylat.SzamlaParameterek.cBizonylatTipusa = "SZÁMLA" Or
                WebesBizonylat.SzamlaParameterek.cBizonylatTipusa = "") Then
                Dim drz As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylatzaroszovegek WHERE [pt_x_bizonylattipus_id]=" & pt.Biztip.Szamla & " And [Alapértelmezett]=TRUE LIMIT 1")
                If drz.Rows.Count = 1 Then
                    usr_RichTextBox1.RichTextBox1.Rtf = pt.Sql2Rtf(drz.Rows(0)("Szöveg"))
                End If
                drz.Dispose()
            End If
        End If
        cTmpSorszam = pt.TmpSorszam()
        frmDolgW.Kiir("Bizonylat fejléc...")
        ' The header must exist before any item row is written. A non-positive id means it was not
        ' created, and the import stops with the busy state cleared.
        FejlecLetrehozasaVagyModositasa()
        If nPt_m_bizonylat_fej_id <= 0 Then
            pt.Dolgozom(Me, False)
            Exit Sub
        End If
        frmDolgW.Kiir("Tételek...")
        Dim drPenznem As DataTable = Nothing
        ' The VAT and unit tables are loaded once for all items. i and j are declared outside the
        ' loops because, after each search, they keep the index of the matched row, which the item
        ' and document inserts below read.
        Dim drAfakulcs As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs")
        Dim i As Integer = -1
        Dim drMennyisegiEgyseg As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_mennyisegiegyseg")
        Dim j As Integer = -1
        Dim lVanMennyisegiEgyseg As Boolean = False
        If Not IsNothing(WebesBizonylat.Tetelek) Then
            For w As Integer = 0 To UBound(WebesBizonylat.Tetelek)
                lVanMennyisegiEgyseg = False
                ' A unit matches when its name equals the web unit, or when the web unit occurs in
                ' the unit's remark, after both values pass through pt.UA. Exit For leaves j on
                ' the matching row.
                For j = 0 To drMennyisegiEgyseg.Rows.Count - 1
                    If pt.UA(drMennyisegiEgyseg.Rows(j)("Mértékegység")) = pt.UA(WebesBizonylat.Tetelek(w).cMertekegyseg) _
                        Or InStr(pt.UA(drMennyisegiEgyseg.Rows(j)("Megjegyzés")), pt.UA(WebesBizonylat.Tetelek(w).cMertekegyseg)) > 0 Then
                        lVanMennyisegiEgyseg = True
                        Exit For
                    End If
                Next
                ' An unknown unit cancels the transaction, shows the error and stops the whole
                ' import, including items already written in this run.
                If lVanMennyisegiEgyseg = False Then
                    pt.SQL.CancelTransaction()
                    pt.HibaUz("A webes felületről kapott mértékegység nem szerepel a mennyiségi egységek között:" & pt.SqlT(WebesBizonylat.Tetelek(w).cMertekegyseg))
                    frmDolgW.Close()
                    Exit Sub
                End If
                Dim lVanAFA As Boolean = False
                ' The VAT name must match exactly, with no case change. Exit For leaves i on the
                ' matching row.
                For i = 0 To drAfakulcs.Rows.Count - 1
                    If drAfakulcs.Rows(i)("ÁFA neve") = WebesBizonylat.Tetelek(w).cAfaKulcs Then
                        lVanAFA = True
                        Exit For
                    End If
                Next
                ' This failure rolls back and stops the whole import. The delivery fields,
                ' language elements, display and optional print after it do not run.
                If lVanAFA = False Then
                    pt.SQL.CancelTransaction()
                    pt_MsgBox.MsgBox("A webes felületről kapott ÁFA megnevezés nem szerepel az ÁFA kulcsok törzsben:" & vbCrLf & pt.SqlT(WebesBizonylat.Tetelek(w).cAfaKulcs), MsgBoxStyle.Exclamation, Nothing)
                    frmDolgW.Close()
                    Exit Sub
                End If
                ' The currency is checked only while handling the first item, and its row is
                ' reused for every later new master item.
                If w = 0 Then
                    drPenznem = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_penznemekesbankszamlak WHERE [Pénznem]='" & pt.SqlT(WebesBizonylat.SzamlaParameterek.cPenznem) & "' LIMIT 1")
                    If drPenznem.Rows.Count = 0 Then
                        pt_MsgBox.MsgBox("A webes felületről kapott Pénznem nem szerepel a Pénznemek és bankszámlák törzsben:" & vbCrLf & pt.SqlT(WebesBizonylat.SzamlaParameterek.cPenznem), MsgBoxStyle.Exclamation, Nothing)
                        frmDolgW.Close()
                        Exit Sub
                    End If
                End If
                ' When the document currency differs from the bookkeeping currency and no rate was
                ' sent, the rate is read from the database for today. It is stored back into the
                ' parameters, so later items find a non-zero rate and skip this lookup.
                If pt.UA(WebesBizonylat.SzamlaParameterek.cPenznem) <> pt.UA(pt.drPt_t_cegadatok("Könyvvezetés pénznem")) And WebesBizonylat.SzamlaParameterek.nArfolyam = 0 Then
                    WebesBizonylat.SzamlaParameterek.nArfolyam = pt.ArfolyamAdatbazisbol(WebesBizonylat.SzamlaParameterek.cPenznem, Now, pt.drPt_t_cegadatok("Könyvvezetés pénznem"))
                End If
                Dim drTetel As DataTable
                Dim lPt_t_tetel_id As Integer
                ' Items are matched by article number without regard to case when one is given,
                ' otherwise by exact name. A barcode from the web is written to the master first,
                ' so the row read next already carries it.
                If pt.Strim(WebesBizonylat.Tetelek(w).cCikkszam, "", False) <> "" Then

                    If WebesBizonylat.Tetelek(w).cVonalkod <> "" Then
                        pt.SQL.Sql2Execute("UPDATE pt_t_tetel SET [Vonalkód]='" & pt.SqlT(WebesBizonylat.Tetelek(w).cVonalkod) & "' WHERE UPPER([Cikkszám])='" & UCase(pt.SqlT(WebesBizonylat.Tetelek(w).cCikkszam)) & "'")
                    End If
                    drTetel = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_tetel WHERE UPPER([Cikkszám])='" & UCase(pt.SqlT(WebesBizonylat.Tetelek(w).cCikkszam)) & "' LIMIT 1")
                Else
                    If WebesBizonylat.Tetelek(w).cVonalkod <> "" Then
                        pt.SQL.Sql2Execute("UPDATE pt_t_tetel SET [Vonalkód]='" & pt.SqlT(WebesBizonylat.Tetelek(w).cVonalkod) & "' WHERE [Megnevezés]='" & pt.SqlT(WebesBizonylat.Tetelek(w).cMegnevezes) & "'")
                    End If
                    drTetel = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_tetel WHERE [Megnevezés]='" & pt.SqlT(WebesBizonylat.Tetelek(w).cMegnevezes) & "' LIMIT 1")
                End If
                ' For this company setting, an article-number match replaces the web item name
                ' with the master's name.
                If pt.CegJalvora Then
                    If pt.Strim(WebesBizonylat.Tetelek(w).cCikkszam, "", False) <> "" AndAlso drTetel.Rows.Count = 1 Then
                        WebesBizonylat.Tetelek(w).cMegnevezes = drTetel.Rows(0)("Megnevezés")
                    End If
                End If
                ' A missing master item is created with zero prices as a non-service item, using
                ' the matched unit (j), VAT (i) and currency, with the article number in upper
                ' case. It is then re-read by the returned id, so later steps can read columns
                ' such as Szolgáltatás and Egységsúly from drTetel.
                If drTetel.Rows.Count = 0 Then
                    pt.SQL.Sql2Execute("INSERT INTO pt_t_tetel SET " &
                               "[Megnevezés]='" & pt.SqlT(WebesBizonylat.Tetelek(w).cMegnevezes) & "'," &
                               "[pt_t_mennyisegiegyseg_id]=" & drMennyisegiEgyseg.Rows(j)("id") & "," &
                               "[ENG]=''," &
                               "[GER]=''," &
                               "[SLK]=''," &
                               "[ROM]=''," &
                               "[ITA]=''," &
                               "[Szolgáltatás]=FALSE," &
                               "[Besorolási szám]='" & pt.SqlT(WebesBizonylat.Tetelek(w).cVtszSzj) & "'," &
                               "[Cikkszám]='" & UCase(pt.SqlT(WebesBizonylat.Tetelek(w).cCikkszam)) & "'," &
                               "[Vonalkód]='" & pt.SqlT(WebesBizonylat.Tetelek(w).cVonalkod) & "'," &
                               "[Eladási nettó egységár]=0," &
                               "[Eladási bruttó egységár]=0," &
                               "[Főkönyvi szám belföldre]='" & pt.SqlT(WebesBizonylat.Tetelek(w).cFokonyviSzam_Belfoldre, -1, 20) & "'," &
                               "[Főkönyvi szám külföldre]='" & pt.SqlT(WebesBizonylat.Tetelek(w).cFokonyviSzam_Kulfoldre, -1, 20) & "'," &
                               "[pt_t_afakulcs_id]=" & drAfakulcs.Rows(i)("id") & "," &
                               "[Pénznem]='" & pt.SqlT(drPenznem.Rows(0)("Pénznem")) & "'," &
                               "[Aktív]=TRUE", , lPt_t_tetel_id)

                    drTetel = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_tetel WHERE [id]=" & lPt_t_tetel_id & " LIMIT 1")
                Else
                    ' A unit mismatch with the existing master item only raises a warning, and the
                    ' import goes on with the web unit.
                    If drTetel.Rows(0)("pt_t_mennyisegiegyseg_id") <> drMennyisegiEgyseg.Rows(j)("id") Then
                        pt_MsgBox.MsgBox("Figyelmeztetés: a mértékegység  " & WebesBizonylat.Tetelek(w).cMegnevezes & " tétel mennyiségi egysége eltér a tételtörzsben megadottétól (időközben változott).", MsgBoxStyle.Exclamation, Me.Text)
                    End If
                    ' An empty or "-" classification number, and an empty remark, are filled from
                    ' the master item.
                    If pt.Strim(WebesBizonylat.Tetelek(w).cVtszSzj, "", False) = "" Or
                       pt.Strim(WebesBizonylat.Tetelek(w).cVtszSzj, "", False) = "-" Then _
                        WebesBizonylat.Tetelek(w).cVtszSzj = pt.Strim(drTetel.Rows(0)("Besorolási szám"), "", False)
                    If pt.Strim(WebesBizonylat.Tetelek(w).cMegjegyzes, "", False) = "" Then _
                        WebesBizonylat.Tetelek(w).cMegjegyzes = pt.Strim(drTetel.Rows(0)("Tétel megjegyzés"), "", False)
                    lPt_t_tetel_id = drTetel.Rows(0)("id")
                End If

                ' Example: a net unit price of 1000, quantity 3 and 27 % VAT give a gross unit
                ' price of 1270, net 3000, gross 3810 and VAT 810. All of these are Double values.
                Dim nGros As Double = WebesBizonylat.Tetelek(w).nEgysegarNetto * (1 + drAfakulcs.Rows(i)("ÁFA kulcs") / 100)
                Dim nNetErtek As Double = WebesBizonylat.Tetelek(w).nEgysegarNetto * WebesBizonylat.Tetelek(w).nMennyiseg
                Dim nGrosErtek As Double = nNetErtek * (1 + drAfakulcs.Rows(i)("ÁFA kulcs") / 100)
                Dim nAfaErtek As Double = nGrosErtek - nNetErtek
                Dim nForintErtekNetto As Double
                ' With a rate of 400, a net value of 3000 gives 1,200,000. A zero rate leaves the
                ' net value unchanged.
                If WebesBizonylat.SzamlaParameterek.nArfolyam > 0 Then
                    nForintErtekNetto = nNetErtek * WebesBizonylat.SzamlaParameterek.nArfolyam
                Else
                    nForintErtekNetto = nNetErtek
                End If
                ' Készlet frissítése:
                Dim raktar_id As Integer = 0
                Dim keszlet_id As Integer = 0
                ' A source warehouse is chosen only for non-service items, when module 40 is
                ' present and the document type is a delivery note or an invoice. Otherwise
                ' raktar_id and keszlet_id stay 0.
                If drTetel.Rows(0)("Szolgáltatás") = False _
                And pt.VanIlyenModul(40, False) _
                And (dtPt_x_bizonylattipus.Rows(0)("id") = pt.Biztip.Szallito Or dtPt_x_bizonylattipus.Rows(0)("id") = pt.Biztip.Szamla) Then
                    frmDolgW.Kiir("Készlet módosítása....")
                    ' With no web identifier and no warehouse name, no warehouse is set.
                    If WebesBizonylat.SzamlaParameterek.cWebesAzonosito = "" And WebesBizonylat.Tetelek(w).cRaktarNeveKiadashoz = "" Then
                        raktar_id = 0
                    Else
                        ' "*" or an empty name lets the code pick the active stock record of this
                        ' item with the most free quantity. Module 105 limits the choice to
                        ' warehouses shown in the webshop stock.
                        If WebesBizonylat.Tetelek(w).cRaktarNeveKiadashoz = "*" Or
                       WebesBizonylat.Tetelek(w).cRaktarNeveKiadashoz = "" Then
                            keszlet_id = 0
                            Dim ParamOsszefuz2 As String = ""
                            If pt.VanIlyenModul(105, False) Then
                                ParamOsszefuz2 = ParamOsszefuz2 &
                                             "AND [Webáruház készletén megjelenik]=TRUE "
                            End If
                            Dim drk As DataTable = pt.SQL.Sql2DataTable("SELECT [pt_t_raktarak_id],[id] FROM pt_v_raktar_keszlet WHERE [pt_t_tetel_id]=" & lPt_t_tetel_id & " " & ParamOsszefuz2 & "AND [Aktív]=TRUE ORDER BY [Szabad mennyiség] DESC LIMIT 1")
                            Dim cUzAktivSzines As String = " A tétel készletellenőrzése az 'Aktív' és webáruház modul esetében 'Webáruház készletén megjelenik' beálélítással rendelkező raktárakban történik."
                            If drk.Rows.Count > 1 Then
                                pt_MsgBox.MsgBox("A webről érkezett " & WebesBizonylat.Tetelek(w).cMegnevezes & " (Tétel ID=" & lPt_t_tetel_id & ") tétel " & drk.Rows.Count & " raktárban Is előfordul, ezért a készlet csökkentése nem lehetséges." & cUzAktivSzines, MsgBoxStyle.Exclamation, Me.Text)
                                frmDolgW.Close()
                                Exit Sub
                            End If
                            If drk.Rows.Count = 1 Then
                                ' A stock record with no warehouse id leaves both ids at 0.
                                If Not IsDBNull(drk.Rows(0)("pt_t_raktarak_id")) Then

                                    raktar_id = drk.Rows(0)("pt_t_raktarak_id")
                                    keszlet_id = drk.Rows(0)("id")
                                Else
                                    raktar_id = 0
                                    keszlet_id = 0
                                End If

                            Else
                                raktar_id = 0
                                keszlet_id = 0
                            End If
                        Else
                            ' A named warehouse is looked up by exact name. keszlet_id stays 0
                            ' here, so no lot rows are read for it below. An unknown name stops
                            ' the import.
                            Dim drk As DataTable = pt.SQL.Sql2DataTable("Select [id] FROM pt_t_raktarak WHERE [Raktár elnevezése]='" & pt.SqlT(WebesBizonylat.Tetelek(w).cRaktarNeveKiadashoz) & "' LIMIT 1")
                            If drk.Rows.Count = 1 Then
                                raktar_id = drk.Rows(0)("id")
                            Else
                                pt_MsgBox.MsgBox("A webről érkezett " & WebesBizonylat.Tetelek(w).cRaktarNeveKiadashoz & " elnevezésű raktár ismeretlen, ezért a készlet csökkentése nem lehetséges.", MsgBoxStyle.Exclamation, Me.Text)
                                frmDolgW.Close()
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                Dim drX As DataTable
                Dim mennyiseg As Single
                Dim lPt_m_bizonylat_tetel_id As Integer
                ' The rows are the lot and expiry entries of the chosen stock record in expiry
                ' order, followed by one extra row carrying the full ordered quantity with no lot.
                ' With lots of 2 and 5 and an order of 4, the loop writes 2 and then 2. With a
                ' single lot of 1, it writes 1 and then 3 from the extra row. With keszlet_id 0,
                ' only the extra row exists, so one row holds the whole quantity.
                drX = pt.SQL.Sql2DataTable("SELECT [Mennyiség],[Lejárati dátum],[LOT szám] FROM (SELECT [Mennyiség],[Lejárati dátum],[LOT szám] FROM pt_raktar_keszlet_lejaratidatum WHERE [pt_raktar_keszlet_id]=" & keszlet_id & " ORDER BY [Lejárati dátum] ) AS t UNION ALL SELECT " & pt.SqlSzam(WebesBizonylat.Tetelek(w).nMennyiseg) & " AS [Mennyiség],NULL AS [Lejárati dátum],'' AS [LOT szám] ")
                Dim nXMennyiseg = WebesBizonylat.Tetelek(w).nMennyiseg
                For k As Integer = 0 To drX.Rows.Count - 1
                    ' Each row takes the smaller of what the lot holds and what is still unplaced.
                    mennyiseg = Math.Min(drX.Rows(k)("Mennyiség"), nXMennyiseg)
                    nXMennyiseg = nXMennyiseg - mennyiseg
                    Dim ParamOsszefuz2 As String = ""
                    ' Lot number and expiry date are added only when present. Each ends in a comma
                    ' because the warehouse column always closes the list.
                    If pt.Strim(drX.Rows(k)("LOT szám")) <> "" Then ParamOsszefuz2 = ParamOsszefuz2 & "[LOT szám]='" & pt.SqlT(drX.Rows(k)("LOT szám")) & "',"
                    If pt.Strim(drX.Rows(k)("Lejárati dátum")) <> "" Then ParamOsszefuz2 = ParamOsszefuz2 & "[Lejárati dátum]='" & pt.SQL.SqlDatum(drX.Rows(k)("Lejárati dátum")) & "',"

                    ' Every split row of one web item gets the same Sorrend value, w + 1. The net,
                    ' VAT and gross values go through Aranyosan with the item's full quantity and
                    ' this row's quantity, while the unit prices are written unchanged.
                    pt.SQL.Sql2Execute(
                    "INSERT INTO pt_m_bizonylat_tetel SET " &
                    "[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & "," &
                    "[Sorrend]=" & pt.SqlSzam(w + 1) & "," &
                    "[pt_sz_bejelentetthiba_raforditas_id]=" & pt.Sval(WebesBizonylat.Tetelek(w).nPt_sz_bejelentetthiba_raforditas_id) & "," &
                    "[Tétel megnevezés elsődleges]=''," &
                    "[Tétel megnevezés másodlagos]=''," &
                    "[Mértékegység elsődleges]=''," &
                    "[Mértékegység másodlagos]=''," &
                    "[ÁFA neve elsődleges]=''," &
                    "[ÁFA neve másodlagos]=''," &
                    "[pt_t_tetel_id]=" & lPt_t_tetel_id & "," &
                    "[Tétel megnevezés]='" & pt.SqlT(WebesBizonylat.Tetelek(w).cMegnevezes) & "'," &
                    "[Besorolási szám]='" & pt.SqlT(WebesBizonylat.Tetelek(w).cVtszSzj) & "'," &
                    "[Cikkszám]='" & pt.SqlT(WebesBizonylat.Tetelek(w).cCikkszam) & "'," &
                    "[Vonalkód]='" & pt.SqlT(WebesBizonylat.Tetelek(w).cVonalkod) & "'," &
                    "[Mértékegység]='" & pt.SqlT(WebesBizonylat.Tetelek(w).cMertekegyseg) & "'," &
                    "[pt_t_mennyisegiegyseg_id]=" & drMennyisegiEgyseg.Rows(j)("id") & "," &
                    "[Mennyiség]=" & pt.SqlSzam(mennyiseg) & "," &
                    "[Tétel nettó egységár]=" & pt.SqlSzam(WebesBizonylat.Tetelek(w).nEgysegarNetto) & "," &
                    "[Tétel bruttó egységár]=" & pt.SqlSzam(nGros) & "," &
                    "[Tétel nettó érték]=" & pt.SqlSzam(Aranyosan(nNetErtek, WebesBizonylat.Tetelek(w).nMennyiseg, mennyiseg)) & "," &
                    "[Tétel ÁFA érték]=" & pt.SqlSzam(Aranyosan(nAfaErtek, WebesBizonylat.Tetelek(w).nMennyiseg, mennyiseg)) & "," &
                    "[Tétel bruttó érték]=" & pt.SqlSzam(Aranyosan(nGrosErtek, WebesBizonylat.Tetelek(w).nMennyiseg, mennyiseg)) & "," &
                    "[Megjegyzés]='" & pt.SqlT(WebesBizonylat.Tetelek(w).cMegjegyzes) & "'," &
                    "[pt_t_afakulcs_id]=" & drAfakulcs.Rows(i)("id") & "," &
                    "[ÁFA kulcs]=" & pt.SqlSzam(drAfakulcs.Rows(i)("ÁFA kulcs")) & "," &
                    "[ÁFA neve]='" & pt.SqlT(drAfakulcs.Rows(i)("ÁFA neve")) & "'," &
                     "[Egységsúly]=" & pt.SqlSzam(drTetel.Rows(0)("Egységsúly")) & "," &
                     "[Közvetített szolgáltatás]=" & IIf(drTetel.Rows(0)("Közvetített szolgáltatás"), "TRUE", "FALSE") & "," &
                    ParamOsszefuz2 &
                    "[Forrás pt_t_raktarak_id]=" & raktar_id & " " &
                    "", , lPt_m_bizonylat_tetel_id)
                    ' Once the whole quantity is placed the loop ends, so the extra fallback row
                    ' is written only when the lots did not cover the order.
                    If nXMennyiseg <= 0 Then
                        Exit For
                    End If
                Next

                ' Processing pending window messages between items lets the progress window keep
                ' redrawing during a long import.
                Application.DoEvents()

            Next
        End If
        ' The delivery fields are filled from the postal address, but only when a billing name
        ' came with the data.
        If WebesBizonylat.Vevo.SzamlazasiCim.cNev <> "" Then
            cmb_SzallOrszag.Text = WebesBizonylat.Vevo.PostazasiCim.cOrszag
            cmb_SzallHelyseg.Text = WebesBizonylat.Vevo.PostazasiCim.cTelepules
            cmb_SzallIrszam.Text = WebesBizonylat.Vevo.PostazasiCim.cIrszam
            txt_SzallNev.Text = WebesBizonylat.Vevo.PostazasiCim.cNev
            txt_SzallCim.Text = WebesBizonylat.Vevo.PostazasiCim.cCim
        End If
        frmDolgW.Kiir("Nyelvfüggő elemek...")
        ' The language-dependent texts are set for all rows after they exist, then the items are
        ' shown. Printing runs last, after the progress window is closed, and only when the input
        ' asks for it.
        MindenTetelNyelvenekbeallitasa()
        frmDolgW.Kiir("Megjelenítés...")
        TeteleketMutat(True)
        frmDolgW.Close()
        If WebesBizonylat.SzamlaParameterek.lNYOMTATAS_AZONNAL Then
            cmd_BizonylatNyomtatása.PerformClick()
        End If
    End Sub

End Class
