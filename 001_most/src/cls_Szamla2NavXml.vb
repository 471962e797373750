''' <summary>
''' Builds an invoice XML document as a single string for one invoice header id. It reads the
''' header, its line items, the seller and the customer rows with SQL queries, then appends the
''' fejlec part (seller, buyer, invoice info), the tetelek items, a per-VAT-rate osszesites summary
''' and the vegosszeg totals, in that fixed order. lBovitettTartalom adds extended elements: bank,
''' postal and delivery addresses, contact, order and delivery-note references, item details and
''' forint VAT. lEdihezKell rewrites the payment method and the unit names, and EDI codes are
''' written only when pt.VanIlyenModul(100) is true. It returns an empty string before building
''' anything when the header has no customer id or the customer row is missing.
''' </summary>
Public Class cls_Szamla2NavXml

    '═════════════════════════════════════════════════════════════════════════════════════════════════════════════
    Function SzamlaKereseXmlben(nPt_m_bizonylat_fej_id As Integer,
                                Optional cCimzettEmail As String = "",
                                Optional lBovitettTartalom As Boolean = False,
                                Optional lEdihezKell As Boolean = False) As String
        '═════════════════════════════════════════════════════════════════════════════════════════════════════════════
        Dim i As Integer
        ' Header row of the invoice; every header value below is read from Rows(0), so an id with
        ' no header row makes the first Rows(0) access throw.
        Dim T1 As DataTable
        ' Line items from the pt_v_m_bizonylat_tetel view; their order sets the numbering of the
        ' tetel id attributes.
        Dim T2 As DataTable
        Dim T3 As DataTable
        ' Reused twice: first for the header of a corrected invoice, then for the VAT-grouped sums
        ' of the summary.
        Dim T4 As DataTable
        ' Delivery address of the invoice, queried only for extended content.
        Dim T5 As DataTable
        Dim Elado As DataTable
        Dim Vevo As DataTable
        ' Exchange rate used to turn VAT amounts into the ftafaertek values; a stored zero becomes
        ' 1.
        Dim nArfolyam As Double = 0


        T1 = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE id=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
        ' Returns before any XML is built, so callers must treat an empty string as "nothing to
        ' send".
        If pt.Sval(T1.Rows(0)("pt_t_ugyfel_id")) <= 0 Then Return "" 'kiállításkor ez lehetséges, hogy üres

        T2 = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id & " ORDER BY [Sorrend]")
        ' An invoice with no items only shows a message in development mode; it still yields an
        ' empty tetelek block and skips the delivery-note lookup.
        If T2.Rows.Count = 0 Then If pt.Fejlesztes() Then MsgBox(T1.Rows(0)("Bizonylat sorszám"))
        ' Seller row comes from the header's company id; its Rows(0) is used without a row-count
        ' check.
        Elado = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_cegadatok WHERE [id]=" & T1.Rows(0)("Pt_t_cegadatok_id") & " " & "LIMIT 1")
        Vevo = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & T1.Rows(0)("pt_t_ugyfel_id") & " " & "LIMIT 1")
        ' Second guard: the customer id may be set while the customer row does not exist.
        If Vevo.Rows.Count = 0 Then Return "" 'kiállításkor ez lehetséges, hogy üres

        ' An explicit recipient wins; otherwise the invoice-forwarding address is used, then the
        ' general Email. An empty result is still written into egyebadat.
        If cCimzettEmail = "" Then
            If pt.Strim(Vevo.Rows(0)("Számlatovábbítás email")) <> "" Then
                cCimzettEmail = pt.Strim(Vevo.Rows(0)("Számlatovábbítás email")) 'ha meg van adva neki token email, akkor erre menjen ki
            Else
                cCimzettEmail = pt.Strim(Vevo.Rows(0)("Email"))
            End If
        End If

        Dim s As String = ""
        ' Doubled single quotes stand in for double quotes in these literals and are swapped for
        ' Chr(34) below.
        s &= "<?xml version=''1.0'' encoding=''UTF-8''?>" & vbCrLf

        ' The namespaced root is written whenever extended content is off. With extended content
        ' it is written only when module 100 is present and the stored setting is true; otherwise
        ' a bare szamla root is used.
        If Not lBovitettTartalom Or (pt.VanIlyenModul(100) And pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_Edi_Ediport_valasztasa"))) Then
            s &= "<szamla xmlns=''http://www.apeh.hu/2005/szamla'' xmlns:xsi=''http://www.w3.org/2001/XMLSchema-instance''>" & vbCrLf
        Else
            s &= "<szamla>" & vbCrLf
        End If
        ' The replacement covers only the text built so far, so later literals using '' need their
        ' own Replace, as in the tetel and afarovat openings.
        s = Replace(s, "''", Chr(34))

        s &= "<fejlec>" & vbCrLf

        'Elado adatai:
        '═════════════════
        s &= "<elado>" & vbCrLf
        s &= "<nev>" & pt.XmlStr(Elado.Rows(0)("Név")) & "</nev>" & vbCrLf
        If lBovitettTartalom Then
            If pt.VanIlyenModul(100) Then
                s &= "<edikod>" & pt.XmlStr(pt.Strim(Elado.Rows(0)("EDI kód"))) & "</edikod>" & vbCrLf
                ' The EDI test-mode flag comes from the customer row, not from the seller row.
                s &= "<edi_teszt_uzemmod>" & IIf(Vevo.Rows(0)("EDI teszt üzemmód"), "true", "false") & "</edi_teszt_uzemmod>" & vbCrLf
            End If
            s &= "<bankszamlaszam>" & pt.XmlStr(T1.Rows(0)("Bankszámlaszám")) & "</bankszamlaszam>" & vbCrLf
            s &= "<banknev>" & pt.XmlStr(T1.Rows(0)("Bank neve, címe")) & "</banknev>" & vbCrLf
            ' The same header column is also written as the buyer's edikodunb when module 100 is
            ' present.
            s &= "<idegenkod>" & pt.XmlStr(T1.Rows(0)("Beszállítói adataink")) & "</idegenkod>" & vbCrLf
        End If
        s &= "<adoszam>" & pt.XmlStr(Elado.Rows(0)("Adószám")) & "</adoszam>" & vbCrLf
        ' The seller's community tax number is omitted when it is blank, while the buyer's
        ' kozadoszam is always written, even if empty.
        If pt.Strim(Elado.Rows(0)("Adószám közösségi")) <> "" Then
            s &= "<kozadoszam>" & pt.XmlStr(pt.Strim(Elado.Rows(0)("Adószám közösségi"))) & "</kozadoszam>" & vbCrLf
        End If
        s &= "<cim>" & vbCrLf
        s &= "<orszag>" & pt.XmlStr(Elado.Rows(0)("Székhely ország")) & "</orszag>" & vbCrLf
        s &= "<telepules>" & pt.XmlStr(Elado.Rows(0)("Székhely helység")) & "</telepules>" & vbCrLf
        s &= "<irszam>" & pt.XmlStr(Elado.Rows(0)("Székhely irányítószám")) & "</irszam>" & vbCrLf
        ' One stored address string is split into street name, street type and house number by
        ' three separate helper calls.
        s &= "<kozternev>" & pt.XmlStr(pt.Cim2Kozternev(Elado.Rows(0)("Székhely cím"))) & "</kozternev>" & vbCrLf
        s &= "<kozterjell>" & pt.XmlStr(pt.Cim2KozterJelleg(Elado.Rows(0)("Székhely cím"))) & "</kozterjell>" & vbCrLf
        s &= "<hazszam>" & pt.XmlStr(pt.Cim2Hazszam(Elado.Rows(0)("Székhely cím"))) & "</hazszam>" & vbCrLf
        s &= "</cim>" & vbCrLf

        s &= "</elado>" & vbCrLf

        'Vevő adatai:
        '══════════════
        s &= "<vevo>" & vbCrLf
        s &= "<nev>" & pt.XmlStr(Vevo.Rows(0)("Számlázási név")) & "</nev>" & vbCrLf

        If lBovitettTartalom Then
            If pt.VanIlyenModul(100) Then
                s &= "<edikod>" & pt.XmlStr(pt.Strim(T1.Rows(0)("Ügyfél EDI kód"))) & "</edikod>" & vbCrLf
            End If
            If pt.Strim(T1.Rows(0)("Beszállítói adataink")) <> "" Then
                If pt.VanIlyenModul(100) Then
                    s &= "<edikodunb>" & pt.XmlStr(pt.Strim(T1.Rows(0)("Beszállítói adataink"))) & "</edikodunb>" & vbCrLf
                End If
            End If
        End If

        ' Hyphens are stripped from the buyer's tax number only. For example 12345678-2-42 becomes
        ' 12345678242, while the seller's number is written as stored.
        s &= "<adoszam>" & pt.XmlStr(Replace(Vevo.Rows(0)("Adószám"), "-", "")) & "</adoszam>" & vbCrLf
        s &= "<kozadoszam>" & pt.XmlStr(pt.Strim(Vevo.Rows(0)("Adószám közösségi"))) & "</kozadoszam>" & vbCrLf
        s &= "<cim>" & vbCrLf
        s &= "<orszag>" & pt.XmlStr(pt.Strim(Vevo.Rows(0)("Számlázási ország"))) & "</orszag>" & vbCrLf
        s &= "<telepules>" & pt.XmlStr(pt.Strim(Vevo.Rows(0)("Számlázási település"))) & "</telepules>" & vbCrLf
        s &= "<irszam>" & pt.XmlStr(Vevo.Rows(0)("Számlázási irányítószám")) & "</irszam>" & vbCrLf
        s &= "<kozternev>" & pt.XmlStr(pt.Cim2Kozternev(Vevo.Rows(0)("Számlázási cím"))) & "</kozternev>" & vbCrLf
        s &= "<kozterjell>" & pt.XmlStr(pt.Cim2KozterJelleg(Vevo.Rows(0)("Számlázási cím"))) & "</kozterjell>" & vbCrLf
        s &= "<hazszam>" & pt.XmlStr(pt.Cim2Hazszam(Vevo.Rows(0)("Számlázási cím"))) & "</hazszam>" & vbCrLf
        s &= "</cim>" & vbCrLf
        If lBovitettTartalom Then
            ' Postal address block written only for extended content, with the same address split
            ' as the billing address.
            s &= "<posta_cim>" & vbCrLf
            s &= "<orszag>" & pt.XmlStr(Vevo.Rows(0)("Postázási ország")) & "</orszag>" & vbCrLf
            s &= "<telepules>" & pt.XmlStr(Vevo.Rows(0)("Postázási település")) & "</telepules>" & vbCrLf
            s &= "<irszam>" & pt.XmlStr(Vevo.Rows(0)("Postázási irányítószám")) & "</irszam>" & vbCrLf
            s &= "<kozternev>" & pt.XmlStr(pt.Cim2Kozternev(Vevo.Rows(0)("Postázási cím"))) & "</kozternev>" & vbCrLf
            s &= "<kozterjell>" & pt.XmlStr(pt.Cim2KozterJelleg(Vevo.Rows(0)("Postázási cím"))) & "</kozterjell>" & vbCrLf
            s &= "<hazszam>" & pt.XmlStr(pt.Cim2Hazszam(Vevo.Rows(0)("Postázási cím"))) & "</hazszam>" & vbCrLf
            s &= "</posta_cim>" & vbCrLf
        End If

        If lBovitettTartalom Then
            T5 = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej_szallitasicim WHERE [pt_m_bizonylat_fej_id]=" & pt.Sval(T1.Rows(0)("id")) & " LIMIT 1")
            ' The query has LIMIT 1, so the delivery address block appears only when the row
            ' exists.
            If T5.Rows.Count = 1 Then
                s &= "<szallitasicim>" & vbCrLf
                s &= "<nev>" & pt.XmlStr(T5.Rows(0)("Név")) & "</nev>" & vbCrLf
                If pt.VanIlyenModul(100) Then
                    s &= "<szalledikod>" & pt.XmlStr(T5.Rows(0)("EDI kód")) & "</szalledikod>" & vbCrLf
                End If
                s &= "<cim>" & vbCrLf
                s &= "<orszag>" & pt.XmlStr(T5.Rows(0)("Ország")) & "</orszag>" & vbCrLf
                s &= "<telepules>" & pt.XmlStr(T5.Rows(0)("Helység")) & "</telepules>" & vbCrLf
                s &= "<irszam>" & pt.XmlStr(T5.Rows(0)("Irányítószám")) & "</irszam>" & vbCrLf
                s &= "<utca>" & pt.XmlStr(T5.Rows(0)("Cím")) & "</utca>" & vbCrLf
                s &= "</cim>" & vbCrLf
                s &= "</szallitasicim>" & vbCrLf
            End If

            s &= "<ugyfelkod>" & pt.XmlStr(pt.Strim(Vevo.Rows(0)("Ügyfélkód"))) & "</ugyfelkod>" & vbCrLf
            s &= "<kapcsolattarto>" & vbCrLf
            s &= "<nev>" & pt.XmlStr(T1.Rows(0)("Kapcsolattartó neve")) & "</nev>" & vbCrLf
            If Vevo.Rows.Count = 1 Then
                ' The phone element is left out entirely when the customer's phone is blank.
                If pt.Strim(Vevo.Rows(0)("Telefon")) <> "" Then s &= "<telefon>" & pt.XmlStr(pt.Strim(Vevo.Rows(0)("Telefon"))) & "</telefon>" & vbCrLf
            End If
            s &= "</kapcsolattarto>" & vbCrLf
        End If
        s &= "</vevo>" & vbCrLf

        s &= "<szamlainfo>" & vbCrLf
        s &= "<sorszam>" & pt.XmlStr(T1.Rows(0)("Bizonylat sorszám")) & "</sorszam>" & vbCrLf
        ' Dates use yyyy-MM-dd. Only teljdatum is skipped on a null value; Kelt and Fizetési
        ' határidő are formatted unconditionally.
        s &= "<kialldatum>" & Format(T1.Rows(0)("Kelt"), "yyyy-MM-dd") & "</kialldatum>" & vbCrLf
        If Not IsDBNull(T1.Rows(0)("Teljesítés dátuma")) Then s &= "<teljdatum>" & Format(T1.Rows(0)("Teljesítés dátuma"), "yyyy-MM-dd") & "</teljdatum>" & vbCrLf
        s &= "<fizhatarido>" & Format(T1.Rows(0)("Fizetési határidő"), "yyyy-MM-dd") & "</fizhatarido>" & vbCrLf
        If lBovitettTartalom Then
            s &= "<rendelesszam>" & pt.XmlStr(pt.Strim(T1.Rows(0)("Vevői rendelés sorszáma"))) & "</rendelesszam>" & vbCrLf
        End If
        Dim cFizmod As String = pt.Strim(T1.Rows(0)("Fizetési mód"))
        ' For EDI, three spellings of transfer are replaced by a text carrying the day count from
        ' Kelt to the payment deadline. A deadline 8 days after the issue date gives "Átutalás
        ' (8nap)".
        If lEdihezKell Then
            Select Case pt.UA(cFizmod)
                Case "UTALÁS", "UTAL", "ÁTUTALÁS" : cFizmod = "Átutalás (" & DateDiff(DateInterval.Day, CDate(T1.Rows(0)("Kelt")), CDate(T1.Rows(0)("Fizetési határidő"))) & "nap)"
            End Select
        End If
        s &= "<fizmod>" & pt.XmlStr(cFizmod) & "</fizmod>" & vbCrLf
        ' The type is normal only when there is no cancelled-invoice id and no corrected-invoice
        ' number. A positive cancelled id takes precedence over a corrected number when both are
        ' set.
        If pt.Sval(T1.Rows(0)("Érvénytelenített számla pt_m_bizonylat_fej_id")) = 0 And pt.Strim(T1.Rows(0)("Helyesbített számla sorszáma")) = "" Then

            s &= "<szamlatipusa>normal</szamlatipusa>" & vbCrLf
        Else
            If pt.Sval(T1.Rows(0)("Érvénytelenített számla pt_m_bizonylat_fej_id")) > 0 Then
                ' The referenced invoice's number and date come from its own header row, fetched
                ' by id, and that row is assumed to exist.
                Dim TE As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [id]=" & T1.Rows(0)("Érvénytelenített számla pt_m_bizonylat_fej_id") & " " & "LIMIT 1")
                s &= "<szamlatipusa>érvénytelenítő</szamlatipusa>" & vbCrLf
                s &= "<hivatkozottszamla>" & pt.XmlStr(TE.Rows(0)("Bizonylat sorszám")) & "</hivatkozottszamla>" & vbCrLf
                s &= "<hivatkozottszamla_kelt>" & pt.XmlDatum(CDate(TE.Rows(0)("Kelt"))) & "</hivatkozottszamla_kelt>" & vbCrLf
            Else
                s &= "<szamlatipusa>helyesbítő</szamlatipusa>" & vbCrLf
                s &= "<hivatkozottszamla>" & pt.XmlStr(pt.Strim(T1.Rows(0)("Helyesbített számla sorszáma"))) & "</hivatkozottszamla>" & vbCrLf
                ' A corrected invoice is found by its number string, escaped with pt.SqlT. Its
                ' Kelt supplies the referenced date, and its Rows(0) is assumed to exist.
                T4 = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [Bizonylat sorszám]='" & pt.SqlT(T1.Rows(0)("Helyesbített számla sorszáma")) & "' " & "LIMIT 1")
                s &= "<hivatkozottszamla_kelt>" & pt.XmlDatum(CDate(T4.Rows(0)("Kelt"))) & "</hivatkozottszamla_kelt>" & vbCrLf
            End If
        End If
        If lBovitettTartalom Then
            ' The order number is written twice here, as megrendeles and megrazon, besides
            ' rendelesszam above. rendelesszam is written even when the number is blank.
            If pt.Strim(T1.Rows(0)("Vevői rendelés sorszáma")) <> "" Then
                s &= "<megrendeles>" & pt.XmlStr(T1.Rows(0)("Vevői rendelés sorszáma")) & "</megrendeles>" & vbCrLf
                s &= "<megrazon>" & pt.XmlStr(T1.Rows(0)("Vevői rendelés sorszáma")) & "</megrazon>" & vbCrLf
                If Not IsDBNull(T1.Rows(0)("Vevői rendelés dátuma")) Then s &= "<megrendelesdatum>" & Format(T1.Rows(0)("Vevői rendelés dátuma"), "yyyy-MM-dd") & "</megrendelesdatum>" & vbCrLf
            End If
            If T2.Rows.Count > 0 Then
                ' The delivery note is taken only from the first item's source item: the number
                ' and date of that item's header. Other items' sources are not examined.
                If T2.Rows(0)("Forrás pt_m_bizonylat_tetel_id") <> 0 Then
                    T3 = pt.SQL.Sql2DataTable("SELECT pt_m_bizonylat_fej.[Bizonylat sorszám],pt_m_bizonylat_fej.[Kelt] FROM pt_m_bizonylat_tetel LEFT JOIN pt_m_bizonylat_fej ON pt_m_bizonylat_fej.id=pt_m_bizonylat_tetel.pt_m_bizonylat_fej_id WHERE pt_m_bizonylat_tetel.[id]=" & T2.Rows(0)("Forrás pt_m_bizonylat_tetel_id") & " " & "LIMIT 1")
                    s &= "<szallitolevel>" & pt.XmlStr(T3.Rows(0)("Bizonylat sorszám")) & "</szallitolevel>" & vbCrLf
                    s &= "<szallitoleveldatum>" & Format(T3.Rows(0)("Kelt"), "yyyy-MM-dd") & "</szallitoleveldatum>" & vbCrLf
                    T3.Dispose()
                End If
            End If
            s &= "<befizetoazonosito>" & pt.XmlStr(pt.CsakszamMaradhat(pt.Strim(T1.Rows(0)("Bizonylat sorszám")), 20)) & "</befizetoazonosito>" & vbCrLf
        End If
        s &= "<egyebadat>" & pt.XmlStr(cCimzettEmail) & "</egyebadat>" & vbCrLf
        s &= "<penznem>" & pt.XmlStr(T1.Rows(0)("Pénznem")) & "</penznem>" & vbCrLf
        ' A zero rate is written and used as 1. For example, 100.00 of VAT at rate 390.5 gives an
        ' ftafaertek of 39050.00, while a foreign-currency invoice with no stored rate shows its
        ' VAT unchanged.
        If pt.Sval(T1.Rows(0)("Árfolyam")) = 0 Then
            nArfolyam = 1
        Else
            nArfolyam = T1.Rows(0)("Árfolyam")
        End If
        ' The rate is printed with two decimals, but the full stored value is used in the
        ' multiplications.
        s &= "<arfolyam>" & pt.XmlSzam(nArfolyam, 2) & "</arfolyam>" & vbCrLf
        s &= "<alsomegjegyzes>" & pt.XmlStr(T1.Rows(0)("Bizonylatzáró szöveg szöveg")) & "</alsomegjegyzes>" & vbCrLf

        s &= "</szamlainfo>" & vbCrLf
        s &= "</fejlec>" & vbCrLf

        Dim cMe As String = ""

        s &= "<tetelek>" & vbCrLf
        ' Items are numbered from 1 by loop position, so the ids follow the Sorrend order of the
        ' query.
        For i = 0 To T2.Rows.Count - 1
            s &= Replace("<tetel id=''" & (i + 1) & "''>" & vbCrLf, "''", Chr(34))
            s &= "<termeknev>" & pt.XmlStr(T2.Rows(i)("Tétel megnevezés")) & "</termeknev>" & vbCrLf
            If lBovitettTartalom Then
                s &= "<megjegyzes>" & pt.XmlStr(pt.Strim(T2.Rows(i)("Megjegyzés"))) & "</megjegyzes>" & vbCrLf
                If pt.VanIlyenModul(100) Then
                    s &= "<editermekkod>" & pt.XmlStr(pt.Strim(T2.Rows(i)("EDI kód"))) & "</editermekkod>" & vbCrLf
                End If
            End If
            s &= "<besorszam>" & pt.XmlStr(pt.Strim(T2.Rows(i)("Besorolási szám"))) & "</besorszam>" & vbCrLf
            ' Money amounts are written with two decimals and the VAT rate with none.
            s &= "<nettoar>" & pt.XmlSzam(T2.Rows(i)("Tétel nettó érték"), 2) & "</nettoar>" & vbCrLf
            s &= "<afakulcs>" & pt.XmlSzam(T2.Rows(i)("ÁFA kulcs"), 0) & "</afakulcs>" & vbCrLf

            If lBovitettTartalom Then
                s &= "<afaneve>" & pt.XmlStr(T2.Rows(i)("ÁFA neve")) & "</afaneve>" & vbCrLf
                ' Per-item VAT exemption reason type and value, as stored on the item view.
                s &= "<afa_nav_tip>" & pt.XmlStr(pt.Strim(T2.Rows(i)("NAV OSZ30 ÁFA mentesség oka típus"))) & "</afa_nav_tip>" & vbCrLf
                s &= "<afa_nav_nev>" & pt.XmlStr(pt.Strim(T2.Rows(i)("NAV OSZ30 ÁFA mentesség oka érték"))) & "</afa_nav_nev>" & vbCrLf
            End If


            s &= "<afaertek>" & pt.XmlSzam(T2.Rows(i)("Tétel ÁFA érték"), 2) & "</afaertek>" & vbCrLf
            s &= "<bruttoar>" & pt.XmlSzam(T2.Rows(i)("Tétel bruttó érték"), 2) & "</bruttoar>" & vbCrLf

            If lBovitettTartalom Then
                ' termekkod carries the item row id, not the article number, which goes into
                ' cikkszam.
                s &= "<termekkod>" & pt.XmlSzam(T2.Rows(i)("id"), 0) & "</termekkod>" & vbCrLf
                s &= "<cikkszam>" & pt.XmlStr(pt.Strim(T2.Rows(i)("Cikkszám"))) & "</cikkszam>" & vbCrLf
                s &= "<keresztreferenciacikkszamok>" & pt.XmlStr(pt.Strim(T2.Rows(i)("Keresztreferencia cikkszámok"))) & "</keresztreferenciacikkszamok>" & vbCrLf
                s &= "<tetelcsoport>" & pt.XmlStr(pt.Strim(T2.Rows(i)("Tétel csoport"))) & "</tetelcsoport>" & vbCrLf
                s &= "<vonalkod>" & pt.XmlStr(pt.Strim(T2.Rows(i)("Vonalkód"))) & "</vonalkod>" & vbCrLf
                cMe = pt.Strim(T2.Rows(i)("Mértékegység"))
                If lEdihezKell Then
                    ' For EDI, the unit DARAB is shortened to db; other units pass through
                    ' unchanged.
                    Select Case pt.UA(cMe)
                        Case "DARAB" : cMe = "db"
                    End Select
                End If
                s &= "<mennyegys>" & pt.XmlStr(cMe) & "</mennyegys>" & vbCrLf
                ' Quantity uses two decimals, and unit prices use the shared
                ' pt.nEgységárTizedesekSzáma setting.
                s &= "<menny>" & pt.XmlSzam(pt.Strim(T2.Rows(i)("Mennyiség")), 2) & "</menny>" & vbCrLf
                s &= "<nettoegysegar>" & pt.XmlSzam(pt.Strim(T2.Rows(i)("Tétel nettó egységár")), pt.nEgységárTizedesekSzáma) & "</nettoegysegar>" & vbCrLf
                s &= "<bruttoegysegar>" & pt.XmlSzam(pt.Strim(T2.Rows(i)("Tétel bruttó egységár")), pt.nEgységárTizedesekSzáma) & "</bruttoegysegar>" & vbCrLf
            End If
            s &= "</tetel>" & vbCrLf
        Next
        s &= "</tetelek>" & vbCrLf

        ' The summary is summed from the pt_m_bizonylat_tetel base table, grouped by rate and VAT
        ' name. Two VAT names sharing one rate therefore produce two afarovat blocks.
        T4 = pt.SQL.Sql2DataTable("SELECT SUM([Tétel nettó érték]) AS [Tétel nettó érték],SUM([Tétel ÁFA érték]) AS [Tétel ÁFA érték],SUM([Tétel bruttó érték]) AS [Tétel bruttó érték],[ÁFA kulcs],[ÁFA neve] FROM pt_m_bizonylat_tetel WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id & " " & "GROUP BY [ÁFA kulcs],[ÁFA neve] ")

        s &= "<osszesites>" & vbCrLf
        For i = 0 To T4.Rows.Count - 1
            s &= Replace("<afarovat id=''" & (i + 1) & "''>" & vbCrLf, "''", Chr(34))
            s &= "<afakulcs>" & pt.XmlSzam(T4.Rows(i)("ÁFA kulcs"), 0) & "</afakulcs>" & vbCrLf
            If lBovitettTartalom Then
                s &= "<afaneve>" & pt.XmlStr(T4.Rows(i)("ÁFA neve")) & "</afaneve>" & vbCrLf
                ' The exemption reason is looked up by VAT name in the VAT-rate view and is
                ' omitted when no row matches.
                Dim TA As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_afakulcs WHERE [ÁFA neve]='" & pt.SqlT(T4.Rows(i)("ÁFA neve")) & "' " & "LIMIT 1")
                If TA.Rows.Count = 1 Then
                    s &= "<afa_nav_tip>" & pt.XmlStr(pt.Strim(TA.Rows(0)("NAV OSZ30 ÁFA mentesség oka típus"))) & "</afa_nav_tip>" & vbCrLf
                    s &= "<afa_nav_nev>" & pt.XmlStr(pt.Strim(TA.Rows(0)("NAV OSZ30 ÁFA mentesség oka érték"))) & "</afa_nav_nev>" & vbCrLf
                End If
            End If

            s &= "<nettoar>" & pt.XmlSzam(T4.Rows(i)("Tétel nettó érték"), 2) & "</nettoar>" & vbCrLf
            s &= "<afaertek>" & pt.XmlSzam(T4.Rows(i)("Tétel ÁFA érték"), 2) & "</afaertek>" & vbCrLf
            s &= "<bruttoar>" & pt.XmlSzam(T4.Rows(i)("Tétel bruttó érték"), 2) & "</bruttoar>" & vbCrLf
            ' Forint VAT per group is the group's VAT sum multiplied by the exchange rate chosen
            ' above.
            If lBovitettTartalom Then s &= "<ftafaertek>" & pt.XmlSzam(T4.Rows(i)("Tétel ÁFA érték") * nArfolyam, 2) & "</ftafaertek>" & vbCrLf
            s &= "</afarovat>" & vbCrLf
        Next

        ' Grand totals come from the header's stored values and are not recomputed from the item
        ' or group sums written above.
        Dim nEB As Double = T1.Rows(0)("Bizonylat nettó érték")
        Dim nAB As Double = T1.Rows(0)("Bizonylat ÁFA érték")
        Dim nBB As Double = T1.Rows(0)("Bizonylat bruttó érték")

        s &= "<vegosszeg>" & vbCrLf
        s &= "<nettoarossz>" & pt.XmlSzam(nEB, 2) & "</nettoarossz>" & vbCrLf
        s &= "<afaertekossz>" & pt.XmlSzam(nAB, 2) & "</afaertekossz>" & vbCrLf
        s &= "<bruttoarossz>" & pt.XmlSzam(nBB, 2) & "</bruttoarossz>" & vbCrLf
        ' The payable amount is always the gross total.
        s &= "<fizetendo>" & pt.XmlSzam(nBB, 2) & "</fizetendo>" & vbCrLf 'fizetendő
        If lBovitettTartalom Then
            ' The forint VAT total is the header VAT multiplied by the same exchange rate as the
            ' group values.
            s &= "<ftafaertekossz>" & pt.XmlSzam(T1.Rows(0)("Bizonylat ÁFA érték") * nArfolyam, 2) & "</ftafaertekossz>" & vbCrLf
            ' The total is rounded to the nearest whole number, with halves going away from zero,
            ' before the five-forint rounding is applied. For example, 1234.5 becomes 1235 and
            ' 1235.5 becomes 1236.
            s &= "<bruttoarossz_otforintra_kerekitve>" & pt.XmlSzam(pt.OtForintosKerekites(pt.SRound(nBB, 0)), 2) & "</bruttoarossz_otforintra_kerekitve>" & vbCrLf
        End If
        s &= "</vegosszeg>" & vbCrLf
        s &= "</osszesites>" & vbCrLf

        s &= "</szamla>" & vbCrLf

        ' Returns the complete document text; this method does not parse or validate the result.
        Return s
    End Function
End Class
