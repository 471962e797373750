''' <summary>
''' Fills the label dictionary for translated document text with a fixed list of Hungarian keys,
''' each with five translations, and guards the fill with a version number kept in the registry.
''' Feltoltes is the single entry point: it reads the stored version, runs every pt.SzotarUpdate
''' call in list order when the check passes, and only then stores the new version. For example, a
''' stored "12" converts to 12, which is below 13, so the list runs and 13 is written. A stored "13"
''' skips the whole block unless lForce is True.
''' </summary>
Module vb_pt_x_szotar_feltoltese

    ''' <summary>
    ''' Pushes every label translation only when forced or when the stored dictionary version is
    ''' outdated, then records the current version.
    ''' </summary>
    Public Sub Feltoltes(Optional lForce As Boolean = False)
        ' Raise this number whenever an entry is added or changed, so existing installations run
        ' the updates again on next call.
        Dim Verzio As Integer = 13
        ' A missing registry value reads as "0", so a first run always fills the dictionary.
        ' VB's Or does not short-circuit, so the registry
        ' is read even when lForce is True.
        If lForce Or (pt.Sval(pt.RegRead_AB("SzótárVerzió", "0", True, 0)) < Verzio) Then
            ' Argument order is the Hungarian key, then English, German, Italian, Romanian and
            ' Slovak.
            pt.SzotarUpdate("SZÁMLA", "INVOICE", "RECHNUNG", "FATTURA", "FACTURA", "FAKTÚRA")
            pt.SzotarUpdate("Sorszám:", "Number:", "Rechnungsnummer:", "Numero ordinale:", "Seria:", "Poradové číslo:")
            pt.SzotarUpdate("Kibocsátó neve, címe:", "Issuer data:", "Verkäufer:", "Dati emittente:", "Furnizor, sediu:", "Dodávatel:")
            pt.SzotarUpdate("Vevő neve, címe:", "Customer data:", "Käufer:", "Intestatario fattura:", "Cumpărător, adresa:", "Odberatel:")
            pt.SzotarUpdate("Fizetési mód:", "Payment method:", "Zahlungsart:", "Metodo di pagamento:", "Modul de plată:", "Spôsob platby:")
            pt.SzotarUpdate("Teljesítés dátuma:", "Delivery date.", "Leistungsdatum:", "Data di adempimento:", "Data executării:", "Dátum dodania:")
            pt.SzotarUpdate("Kelt:", "Date:", "Datum:", "Data:", "Dată:", "Dátum:")
            ' The English word is also given for Italian, Romanian and Slovak, so those three
            ' languages get the English label "Modified:" here.
            pt.SzotarUpdate("Módosítva:", "Modified:", "Änderung:", "Modified:", "Modified:", "Modified:")
            ' The key ends with a colon but none of the five translations do, so a translated
            ' label loses that mark compared with the Hungarian one.
            pt.SzotarUpdate("Fizetési határidő:", "Due date:", "Zahlungsziel", "Data di scadenza", "Data plăţii", "Splatnost")
            pt.SzotarUpdate("Pénznem:", "Currency:", "Währung:", "Moneta:", "Monedă:", "Mena:")
            pt.SzotarUpdate("A termék vagy szolgáltatás", "Products or services", "Liste", "Prodotto o servizio", "Produsul sau serviciul", "Výrobok alebo služba")
            ' Empty strings register a key without any translation.
            pt.SzotarUpdate("Megnevezés, stb a méréshez", "", "", "", "", "")
            pt.SzotarUpdate("Megnevezés...", "Description", "Bezeichnung", "Descrizione, altri dati", "Denumirea", "Popis")
            ' This key differs from the capitalised "Megnevezése, egyéb adatai" entry further down
            ' only in its first letter. Both are sent, each with its own translations, so editing
            ' one leaves the other unchanged.
            pt.SzotarUpdate("megnevezése, egyéb adatai", "Name or any details", "Liste", "Prodotto o servizio", "Produsul sau serviciul", "Výrobok alebo služba")
            pt.SzotarUpdate("Besorolási szám", "HS code", "ZTN", "HS code", "HS code", "ČCS")
            pt.SzotarUpdate("Mennyiség", "Quantity", "M.Einheit", "Unita", "U.M.", "Množstvo")
            pt.SzotarUpdate("M.egység", "Unit", "Einheit", "Unita", "U.M.", "Jednotka")
            pt.SzotarUpdate("Nettó egységár", "Price excl.VAT", "Einzelpreis", "Prezzo", "Preţ unitar", "Jednotková cena")
            pt.SzotarUpdate("ÁFA", "VAT", "MwS", "IVA", "TVA", "DPH")
            pt.SzotarUpdate("Nettó érték", "Amount excl.VAT", "Nettowert", "Prezzo imponibile", "Valoare fără TVA", "Netto suma")
            pt.SzotarUpdate("ÁFA értéke", "VAT amount", "MwSt", "IVA totale", "Valoare TVA", "DPH")
            pt.SzotarUpdate("Bruttó érték", "Amount incl. VAT", "Bruttobetrag", "Totale da pagare", "Sum.tot.cu TVA", "Cena s DPH")
            pt.SzotarUpdate("Oldal", "Page", "Seite", "Pagina", "Pagina", "Strana")
            pt.SzotarUpdate("Részösszeg:", "Subtotal", "Zwischensumme", "Totale parziale", "Total parțial", "Medzisúčet")
            pt.SzotarUpdate("Fizetendő", "Total due", "Zahlbar", "Total due", "Total due", "Total due")
            pt.SzotarUpdate("ÁFA tartalmának részletezése:", "VAT description:", "MwSt.-Ausweis:", "Dettaglio imponibili e imposte:", "Detalierea conţinutului de T.V.A. a facturii:", "Rozpis DPH:")
            ' This key and the later "Összeg:" key pass identical translations, so a change to
            ' that wording has to be made in both calls.
            pt.SzotarUpdate("Összesen:", "Total:", "Zahlungsbetrag:", "Prezzo totale:", "Suma totală a facturii:", "Celkom vrátane DPH:")
            pt.SzotarUpdate("Kiállította", "Created by", "Verkäufer", "Emittente", "Semnătura si stampila furnizorului", "Dodávatel")
            ' The translations match those of the later "Átvevő neve:" key, so both labels read
            ' the same in every foreign language.
            pt.SzotarUpdate("Átvette", "Customer", "Käufer", "Consegnatario", "Semnătura de primire", "Odberatel")
            pt.SzotarUpdate("A bizonylaton szereplő tételek a következő bizonylat alapján kerültek fel", "Source document(s) of the current document items", "Quelldokument(en) für die Positionen über dieses Document", "Source document(s) of the current document items", "Source document(s) of the current document items", "Source document(s) of the current document items")
            pt.SzotarUpdate("Pénztár neve:", "", "", "", "", "")
            pt.SzotarUpdate("Befizető neve:", "", "", "", "", "")
            pt.SzotarUpdate("Összeg:", "Total:", "Zahlungsbetrag:", "Prezzo totale:", "Suma totală a facturii:", "Celkom vrátane DPH:")
            pt.SzotarUpdate("Összeg kiírva:", "", "", "", "", "")
            pt.SzotarUpdate("ÁRAJÁNLAT", "Quotation", "Angebot", "Offerta", "Ofertă", "Ponuka")
            ' Only the English translation is filled in; the German, Italian, Romanian and Slovak
            ' arguments are empty strings.
            pt.SzotarUpdate("Érvényes:", "Valid:", "", "", "", "")
            pt.SzotarUpdate("DÍJBEKÉRŐ", "PROFORMA", "PROFORMA", "PROFORMA", "PROFORMA", "PROFORMA")
            pt.SzotarUpdate("Megnevezése, egyéb adatai", "Desciption", "Bezeichnung", "Descrizione, altri dati", "Denumirea", "Popis")
            pt.SzotarUpdate("Átvevő neve:", "Customer", "Käufer", "Consegnatario", "Semnătura de primire", "Odberatel")
            pt.SzotarUpdate("Tól:", "", "", "", "", "")
            pt.SzotarUpdate("Ig:", "", "", "", "", "")
            pt.SzotarUpdate("Tömb:", "", "", "", "", "")
            pt.SzotarUpdate("Időszak:", "", "", "", "", "")
            pt.SzotarUpdate("Bizonylat típus:", "", "", "", "", "")
            ' The Slovak argument repeats the plain invoice word used for "SZÁMLA", with no copy
            ' wording, while the other languages mark the copy.
            pt.SzotarUpdate("SZÁMLA MÁSOLAT", "COPY OF INVOICE", "RECHNUNG KOPIE", "FATTURA REPRODUCTION", "FACTURA COPIE", "FAKTÚRA")
            pt.SzotarUpdate("SZÁLLÍTÓLEVÉL", "Delivery note", "Lieferschein", "Documento di trasporto", "Ordon de livrare", "Foaie de transport")
            pt.SzotarUpdate("X", "", "", "", "", "")
            ' From here the cash balance, stock, item, unit and partner labels all pass empty
            ' strings for every language.
            pt.SzotarUpdate("Nyitó pénzkészlet:", "", "", "", "", "")
            pt.SzotarUpdate("Záró pénzkészlet:", "", "", "", "", "")
            pt.SzotarUpdate("Raktár elnevezése:", "", "", "", "", "")
            pt.SzotarUpdate("Tétel megnevezés:", "", "", "", "", "")
            pt.SzotarUpdate("Mértékegység:", "", "", "", "", "")
            pt.SzotarUpdate("Raktár neve:", "", "", "", "", "")
            pt.SzotarUpdate("Dátum:", "", "", "", "", "")
            pt.SzotarUpdate("Raktár:", "", "", "", "", "")
            pt.SzotarUpdate("Partner:", "", "", "", "", "")
            ' This is the last entry before the version write. A new entry belongs above that
            ' write so that it falls under the same version check.
            pt.SzotarUpdate("Tételek mindösszesen súlya", "Total weight of items", "Gesamtgewicht der Artikel", "Peso totale degli articoli", "Greutatea totală a articolelor", "Celková hmotnosť položiek")
            ' Written only after every update succeeded. If one throws, the version stays old and
            ' the whole list runs again next time.
            pt.RegWrite_AB("SzótárVerzió", Verzio, True, 0)
        End If
    End Sub

End Module
