' Builds a NAV Online Számla InvoiceData XML file in the temp folder for one stored document
' header and returns its path, or an empty string after reporting a failure. Szamla2Xml loads the
' header, company, item lines, per-rate VAT sums and view-computed HUF amounts into the
' class-level tables dtFej, dtPt_t_cegadatok, dtTetel and dtAfa. It then writes elements through
' SajatXmlWriter in a fixed order: an optional invoiceReference block for corrections or
' cancellations, then supplier and customer data, invoice details, one line element per item, and
' the summary. Before writing, it may fill a missing customer address or customer group number
' from the customer master record and save it back to the stored header. Every lookup reads
' Rows(0) directly, so a missing header, company or referenced invoice row raises an error that
' ends in the hiba handler.
Imports System.IO

Partial Public Class cls_NAV_2018_onlineszamla

    ''' <summary>
    ''' Takes the id of a pt_m_bizonylat_fej row and writes its XML. The file name and the reference
    ''' blocks depend on two header fields: "Érvénytelenített számla pt_m_bizonylat_fej_id"
    ''' (cancellation) and "Helyesbített számla sorszáma" (correction). If both are set, the
    ''' cancellation handling wins. The result is the full path of the written file, or "" when any
    ''' step raised an error.
    ''' </summary>
    Function Szamla2Xml(ByVal nPt_m_bizonylat_fej_id As Integer, lTudomHogyRegi As Boolean) As String
        ' Every runtime error goes to hiba, which closes the writer and reports the message. That
        ' includes an empty result table hit by Rows(0), a missing HUF view row, and the explicit
        ' Err.Raise for a zero VAT rate without a reason.
        On Error GoTo hiba
        ' This value is added to the 0-based line index for CREATE line references. It stays 0 for
        ' a plain invoice and is set to the referenced invoice's line count in either reference
        ' branch.
        Dim nTetel_offset As Integer = 0
        Dim ii As Integer
        Dim lModificationWithoutMaster As Boolean = False
        ' The LEFT JOIN keeps headers that have no supplement row; for them penzforgelsz comes
        ' back empty, and only the company flag can then switch on cashAccountingIndicator. If the
        ' id does not exist, the next Rows(0) access fails and the handler runs.
        dtFej = pt.SQL.Sql2DataTable("SELECT pt_m_bizonylat_fej.*,pt_m_bizonylat_fej_nav_zaradek.penzforgelsz FROM pt_m_bizonylat_fej LEFT JOIN pt_m_bizonylat_fej_nav_zaradek ON pt_m_bizonylat_fej_nav_zaradek.pt_m_bizonylat_fej_id=pt_m_bizonylat_fej.id WHERE pt_m_bizonylat_fej.id=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
        ' The address is copied into the stored header and into the loaded row, so this run
        ' writes it at customerAddress.
        If pt.Strim(dtFej.Rows(0).Item("Ügyfél cím"), "") = "" Then '2023 03 átmeneti javítás
            Dim dt1 As DataTable = pt.SQL.Sql2DataTable("SELECT [Számlázási cím] FROM pt_t_ugyfel WHERE [id]=" & dtFej.Rows(0).Item("pt_t_ugyfel_id") & " " & "LIMIT 1")
            ' The header is updated only when exactly one customer row exists and its billing
            ' address is non-empty. Otherwise the header address stays blank and is written blank.
            If dt1.Rows.Count = 1 Then
                If pt.Strim(dt1.Rows(0).Item("Számlázási cím"), "") <> "" Then
                    pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Ügyfél cím]='" & pt.SqlT(dt1.Rows(0).Item("Számlázási cím")) & "' WHERE [id]=" & dtFej.Rows(0).Item("id"))
                    dtFej.Rows(0).Item("Ügyfél cím") = dt1.Rows(0).Item("Számlázási cím")
                End If
            End If
        End If

        ' The name is the temp folder, then the id padded to 8 digits, then a 14-digit timestamp
        ' down to the second. For example, id 1234 gives "onlineszamla_00001234_" followed by the
        ' timestamp. Two runs for the same id in the same second produce the same name.
        Dim FileName As String = Path.GetTempPath & "onlineszamla_" & Format(nPt_m_bizonylat_fej_id, "00000000") & "_" & Format(Now(), "yyyyMMddHHmmss")
        ' The suffix follows the same priority as the reference blocks below: a non-zero cancelled
        ' id gives _storno even when a corrected invoice number is also present.
        If (pt.Sval(dtFej.Rows(0).Item("Érvénytelenített számla pt_m_bizonylat_fej_id")) <> 0) Then
            FileName &= "_storno"
        ElseIf (pt.Strim(dtFej.Rows(0).Item("Helyesbített számla sorszáma"), "") <> "") Then
            FileName &= "_modify"
        End If
        FileName &= ".xml"

        dtPt_t_cegadatok = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_cegadatok WHERE [id]=" & dtFej.Rows(0).Item("pt_t_cegadatok_id") & " " & "LIMIT 1")
        ' Lines are ordered by Sorrend, so the 1-based lineNumber written later follows display
        ' order rather than row id. The LEFT JOINs add the service flag, the NAV unit code and the
        ' VatRateType, joining VAT data by VAT name. A line whose item or unit has no match still
        ' appears, with those columns empty.
        dtTetel = pt.SQL.Sql2DataTable(
        "SELECT pt_m_bizonylat_tetel.*,pt_t_tetel.[Szolgáltatás],pt_v_t_mennyisegiegyseg.[NAV UnitOfMeasureType], pt_v_t_afakulcs.[VatRateType] FROM pt_m_bizonylat_tetel LEFT JOIN pt_t_tetel " &
        "ON pt_t_tetel.id=pt_t_tetel_id " &
        "LEFT JOIN pt_v_t_mennyisegiegyseg " &
        "ON pt_v_t_mennyisegiegyseg.id=pt_m_bizonylat_tetel.pt_t_mennyisegiegyseg_id " &
        "LEFT JOIN pt_v_t_afakulcs ON pt_v_t_afakulcs.[ÁFA neve]=pt_m_bizonylat_tetel.[ÁFA neve] " &
        "WHERE pt_m_bizonylat_tetel.pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id & " " &
        "ORDER BY pt_m_bizonylat_tetel.[Sorrend]")
        ' The HUF values come from the document views, which compute them as value × Árfolyam HUF.
        Dim dtFejHUF As DataTable = pt.SQL.Sql2DataTableP("SELECT [Bizonylat nettó érték HUF],[Bizonylat bruttó érték HUF] FROM pt_v_m_bizonylat_fej WHERE [id]=?", {nPt_m_bizonylat_fej_id})
        ' Line HUF amounts are kept keyed by line id and are looked up one line at a time with
        ' Select inside the line loop.
        Dim dtTetelHUF As DataTable = pt.SQL.Sql2DataTableP("SELECT [id],[Tétel nettó érték HUF] FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=?", {nPt_m_bizonylat_fej_id})
        ' This yields one summary row per distinct pair of VAT rate and VatRateType, with net, VAT
        ' and gross summed across lines. Unlike dtTetel, it joins the VAT table by
        ' pt_t_afakulcs_id, not by VAT name.
        dtAfa = pt.SQL.Sql2DataTable("SELECT pt_m_bizonylat_tetel.[ÁFA kulcs],pt_v_t_afakulcs.[VatRateType],SUM([Tétel nettó érték]) AS [Tétel nettó érték], " & _
    "SUM([Tétel ÁFA érték]) AS [Tétel ÁFA érték],SUM([Tétel bruttó érték]) AS [Tétel bruttó érték] FROM pt_m_bizonylat_tetel " &
      "LEFT JOIN pt_v_t_afakulcs ON pt_v_t_afakulcs.[id]=pt_m_bizonylat_tetel.[pt_t_afakulcs_id] " &
    "WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id & " " & _
    "GROUP BY pt_m_bizonylat_tetel.[ÁFA kulcs],pt_v_t_afakulcs.[VatRateType]")

        ' The writer must be closed on both the success path and the error path; both paths below
        ' do so.
        Dim s As New SajatXmlWriter(FileName)

        s.WriteLine(xv("<?xml version='1.0' encoding='UTF-8'?>"))
        s.WriteLine(xv("<InvoiceData xmlns='http://schemas.nav.gov.hu/OSA/2.0/data' xmlns:xsi='http://www.w3.org/2001/XMLSchema-instance' xsi:schemaLocation='http://schemas.nav.gov.hu/OSA/2.0/data invoiceData.xsd'>"))

        s.WriteLine(pt_xml.xt("invoiceNumber", pt.Strim(dtFej.Rows(0).Item("Bizonylat sorszám"), "")))
        s.WriteLine(pt_xml.xt("invoiceIssueDate", pt.XmlDatum(dtFej.Rows(0).Item("Kelt"))))
        ' Resetting the offset here keeps it at 0 unless one of the two reference branches below
        ' sets it.
        nTetel_offset = 0
        s.WriteLine("<invoiceMain>")
        s.WriteLine("<invoice>")

        ' This branch runs only for a correction: there must be no cancelled id and a non-empty
        ' corrected invoice number. The cancellation branch below needs a non-zero cancelled id,
        ' so at most one invoiceReference block is written.
        If pt.Sval(dtFej.Rows(0).Item("Érvénytelenített számla pt_m_bizonylat_fej_id")) = 0 And pt.Strim(dtFej.Rows(0).Item("Helyesbített számla sorszáma"), "") <> "" Then

            s.WriteLine("<invoiceReference>")

            ' The original is found by its number, limited to plain invoice type
            ' (pt.Biztip.Szamla). If no such invoice exists, Rows(0) fails and the XML is not
            ' produced.
            Dim dtHelyesitettSzamla = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [Bizonylat sorszám]='" & pt.SqlT(dtFej.Rows(0).Item("Helyesbített számla sorszáma")) & "' " &
            "AND [pt_x_bizonylattipus_id]=" & pt.Biztip.Szamla & " " & "LIMIT 1")

            Dim dtHelyesTetelek = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & dtHelyesitettSzamla.Rows(0).Item("id"))
            ' The corrected invoice's line count becomes the base for CREATE references in the
            ' line loop.
            nTetel_offset = dtHelyesTetelek.Rows(0).Item(0)

            s.WriteLine(pt_xml.xt("originalInvoiceNumber", CStr(dtHelyesitettSzamla.Rows(0).Item("Bizonylat sorszám"))))

            ' NAV 2022 05 20-án modosul modifyWithoutMaster szabály:
            'Hogyan hivatkozzunk az ÁSZF módosulásának időpontja előtt kiállított számlára helyesbítés során?
            ' - A hivatkozást tartalmaznia kell a eredeti és a módosító XML-ben is !!!
            '   például így:
            '                                                   <!--Ez kell !!-->
            '                              <modifyWithoutMaster>false</modifyWithoutMaster>        
            '                                                   <!--Ez kell !!-->

            lModificationWithoutMaster = False
            ' The flag is true when the original's Kelt is earlier than the date literal in the
            ' code, or when the original has no stored "NAV Online Számla invoiceStatus".
            ' Otherwise it is false.
            If (dtHelyesitettSzamla.Rows(0).Item("Kelt") < #7/1/2018#) Or (pt.Strim(dtHelyesitettSzamla.Rows(0).Item("NAV Online Számla invoiceStatus"), "") = "") Then
                lModificationWithoutMaster = True
            Else
                lModificationWithoutMaster = False
            End If
            s.WriteLine(pt_xml.xt("modifyWithoutMaster", CStr(IIf(lModificationWithoutMaster, "true", "false"))))

            ' NAV 2022 05 20-án modosul modifyWithoutMaster szabály:
            'Helyesbítés során hány ugyanarra a bizonylatra index értéket kell megadnom?
            ' - Az eredeti számla esetén: modificationIndex: 1.
            ' - Az első helyesbítő számla esetén: modificationIndex: 2.
            ' - A második helyesbítő számla esetén: modificationIndex: 3. ... stb.
            Dim nModificationSzamlak As Integer = 0
            ' This counts other saved (tmp = FALSE) modification invoices that point to the same
            ' original number. The current header is excluded, so re-running the export for the
            ' same document gives the same index.
            Dim dtModificationSzamlak = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_m_bizonylat_fej WHERE " &
                                                         "[Helyesbített számla sorszáma]='" & pt.SqlT(dtHelyesitettSzamla.Rows(0).Item("Bizonylat sorszám")) & "' " &
                                                         " AND [tmp]=FALSE AND [id]<>" & nPt_m_bizonylat_fej_id &
                                                         " AND [pt_x_bizonylattipus_id]=" & pt.Biztip.SzamlaModosito)

            ' COUNT(*) returns one row even when nothing matches. The index is therefore the count
            ' plus 1: no other saved modification gives 1, and two others give 3.
            If dtModificationSzamlak.Rows.Count > 0 Then
                nModificationSzamlak = pt.Sval(dtModificationSzamlak.Rows(0).Item(0)) + 1
            End If
            s.WriteLine(pt_xml.xt("modificationIndex", CStr(nModificationSzamlak)))

            ' NAV 2022 05 20-án modosul modifyWithoutMaster szabály:
            'Hogyan hivatkozzunk az ÁSZF módosulásának időpontja előtt kiállított számlára helyesbítés során?
            Dim SzamlaKelt As Date = dtFej.Rows(0).Item("Kelt")
            Dim TimeZoneBias As Integer = Math.Abs(Date.UtcNow.Hour - Now.Hour) * -1

            s.WriteLine("</invoiceReference>")

        End If

        ' This is the cancellation branch. It runs only when the cancelled id is non-zero and
        ' smaller than this header's own id.
        If pt.Sval(dtFej.Rows(0).Item("Érvénytelenített számla pt_m_bizonylat_fej_id")) <> 0 And nPt_m_bizonylat_fej_id > pt.Sval(dtFej.Rows(0).Item("Érvénytelenített számla pt_m_bizonylat_fej_id")) Then
            s.WriteLine("<invoiceReference>")
            Dim dtUtoljaraSzamla = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [id]=" & dtFej.Rows(0).Item("Érvénytelenített számla pt_m_bizonylat_fej_id") & " LIMIT 1")

            ' The cancelled invoice's number is taken from its own row, loaded by id. A missing
            ' row makes Rows(0) fail before anything is written.
            s.WriteLine(pt_xml.xt("originalInvoiceNumber", dtUtoljaraSzamla.Rows(0).Item("Bizonylat sorszám")))
            Dim SzamlaKelt As Date = dtFej.Rows(0).Item("Kelt")
            lModificationWithoutMaster = False
            ' Only the Kelt cutoff decides modifyWithoutMaster here. Unlike the correction branch,
            ' an empty invoiceStatus is not checked.
            If dtUtoljaraSzamla.Rows(0).Item("Kelt") < #7/1/2018# Then
                lModificationWithoutMaster = True
            Else
                lModificationWithoutMaster = False
            End If
            s.WriteLine(pt_xml.xt("modifyWithoutMaster", CStr(IIf(lModificationWithoutMaster, "true", "false"))))

            ' NAV 2022 05 20-án modosul modifyWithoutMaster szabály:
            'Helyesbítés során hány ugyanarra a bizonylatra index értéket kell megadnom?
            '- Az eredeti számla esetén: modificationIndex: 1.
            '- Az első helyesbítő számla esetén: modificationIndex: 2.
            '- A második helyesbítő számla esetén: modificationIndex: 3. ... stb.

            Dim nModificationSzamlak As Integer = 1
            Dim dtModificationSzamlak = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_m_bizonylat_fej WHERE " &
                                                         "[Helyesbített számla sorszáma]='" & pt.SqlT(dtUtoljaraSzamla.Rows(0).Item("Bizonylat sorszám")) & "' " &
                                                         " AND [tmp]=FALSE AND [id]<>" & nPt_m_bizonylat_fej_id &
                                                         " AND [pt_x_bizonylattipus_id]=" & pt.Biztip.SzamlaModosito)

            If pt.Sval(dtModificationSzamlak.Rows(0).Item(0)) > 0 Then
                nModificationSzamlak += pt.Sval(dtModificationSzamlak.Rows(0).Item(0))
            End If
            s.WriteLine(pt_xml.xt("modificationIndex", CStr(nModificationSzamlak)))

            s.WriteLine("</invoiceReference>")

            Dim dtOriginalTetelek = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & dtFej.Rows(0).Item("Érvénytelenített számla pt_m_bizonylat_fej_id"))

            ' Every line of a cancellation is written as a CREATE after the cancelled invoice's
            ' lines. If that invoice had 5 lines, the first line here references 6.
            nTetel_offset = CInt(pt.Sval(dtOriginalTetelek.Rows(0).Item(0)))
        End If

        s.WriteLine("<invoiceHead>")

        ' The tax number is expected in the form 8 digits-1-2. Mid picks positions 1–8, 10 and
        ' 12–13, which skips the hyphens: "12345678-2-41" gives taxpayerId 12345678, vatCode 2 and
        ' countyCode 41.
        Dim Adoszam As String = dtPt_t_cegadatok.Rows(0).Item("Adószám")
        ' When both the development flag and the demo flag are on, a fixed tax number replaces the
        ' company's number in the supplier block only.
        If pt.Fejlesztes And pt.lDemo Then
            Adoszam = "11111111-2-41"
        End If

        s.WriteLine("<supplierInfo>")
        s.WriteLine("<supplierTaxNumber>")
        s.WriteLine("<taxpayerId>" & pt.XmlStr(Mid(Adoszam, 1, 8)) & "</taxpayerId>")
        s.WriteLine("<vatCode>" & pt.XmlStr(Mid(Adoszam, 10, 1)) & "</vatCode>")
        s.WriteLine("<countyCode>" & pt.XmlStr(Mid(Adoszam, 12, 2)) & "</countyCode>")
        s.WriteLine("</supplierTaxNumber>")
        ' The group member block appears only when the company has a group id. Its vatCode and
        ' countyCode are left out when those positions of the group id are shorter than expected
        ' or blank.
        If pt.Strim(dtPt_t_cegadatok.Rows(0).Item("Csoportazonosító szám"), "") <> "" Then
            Dim GroupTaxNumber As String = pt.Strim(dtPt_t_cegadatok.Rows(0).Item("Csoportazonosító szám"), "")
            s.WriteLine("<groupMemberTaxNumber>")
            s.WriteLine("<taxpayerId>" & pt.XmlStr(Mid(GroupTaxNumber, 1, 8)) & "</taxpayerId>")
            If pt.Strim(Mid(GroupTaxNumber, 10, 1), "").Length = 1 Then
                s.WriteLine("<vatCode>" & pt.XmlStr(pt.Strim(Mid(GroupTaxNumber, 10, 1), "")) & "</vatCode>")
            End If
            If pt.Strim(Mid(GroupTaxNumber, 12, 2), "").Length = 2 Then
                s.WriteLine("<countyCode>" & pt.XmlStr(pt.Strim(Mid(GroupTaxNumber, 12, 2), "")) & "</countyCode>")
            End If
            s.WriteLine("</groupMemberTaxNumber>")
        End If

        s.WriteLine(pt_xml.xt("supplierName", pt.XmlStr(pt.Strim(dtPt_t_cegadatok.Rows(0).Item("Név"), ""))))
        s.WriteLine("<supplierAddress>")
        s.WriteLine("<simpleAddress>")
        ' countryCode is fixed to HU for the supplier, and again below for the customer.
        s.WriteLine(pt_xml.xt("countryCode", "HU"))
        s.WriteLine(pt_xml.xt("postalCode", pt.Strim(pt.CsakSzamEsBetuMaradhat(dtPt_t_cegadatok.Rows(0).Item("Székhely irányítószám"), ""), "")))
        s.WriteLine(pt_xml.xt("city", pt.XmlStr(dtPt_t_cegadatok.Rows(0).Item("Székhely helység"))))
        s.WriteLine(pt_xml.xt("additionalAddressDetail", pt.XmlStr(dtPt_t_cegadatok.Rows(0).Item("Székhely cím"), True)))
        s.WriteLine("</simpleAddress>")
        s.WriteLine("</supplierAddress>")
        s.WriteLine("</supplierInfo>")
        s.WriteLine("<customerInfo>")

        ' Without a customer tax number, no tax number element is written; the customer is
        ' identified only by name and address.
        If pt.Strim(dtFej.Rows(0).Item("Ügyfél adószám"), "") <> "" Then

            ' A 10th character of "4" marks a group member. The group id is then written as
            ' customerTaxNumber, and the customer's own tax number goes into groupMemberTaxNumber.
            If Mid(dtFej.Rows(0).Item("Ügyfél adószám"), 10, 1) = "4" Then

                Dim CusomerGroupNumber As String = pt.Strim(dtFej.Rows(0).Item("Ügyfél csoportazonosító szám"), "")
                ' A blank group id on the header is filled from the customer master record and
                ' saved back to the header. If the customer row is missing, the value stays blank
                ' and the customerTaxNumber parts are written from an empty string.
                If CusomerGroupNumber = "" Then
                    'Bizony üres, mert út közben lett átállítva a számla az áfa 30-ról másik áfára, és azzal archiváltuk át. Ezért kell ide egy öngyógyford. 2015 01 30 most 5.0.8.7
                    Dim dt1 As DataTable = pt.SQL.Sql2DataTable("SELECT [Csoportazonosító szám] FROM pt_t_ugyfel WHERE [id]=" & dtFej.Rows(0).Item("pt_t_ugyfel_id") & " " & "LIMIT 1")
                    If dt1.Rows.Count = 1 Then
                        CusomerGroupNumber = dt1.Rows(0).Item("Csoportazonosító szám")
                        pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Ügyfél csoportazonosító szám]='" & pt.SqlT(CusomerGroupNumber) & "' WHERE [id]=" & dtFej.Rows(0).Item("id"))
                    End If
                End If


                s.WriteLine("<customerTaxNumber>")
                s.WriteLine(pt_xml.xt("taxpayerId", pt.XmlStr(Mid(CusomerGroupNumber, 1, 8))))
                s.WriteLine(pt_xml.xt("vatCode", pt.XmlStr(Mid(CusomerGroupNumber, 10, 1))))
                s.WriteLine(pt_xml.xt("countyCode", pt.XmlStr(Mid(CusomerGroupNumber, 12, 2))))
                s.WriteLine("</customerTaxNumber>")
                s.WriteLine("<groupMemberTaxNumber>")
                s.WriteLine("<taxpayerId>" & pt.XmlStr(Mid(dtFej.Rows(0).Item("Ügyfél adószám"), 1, 8)) & "</taxpayerId>")
                s.WriteLine("<vatCode>" & pt.XmlStr(Mid(dtFej.Rows(0).Item("Ügyfél adószám"), 10, 1)) & "</vatCode>")
                s.WriteLine("<countyCode>" & pt.XmlStr(Mid(dtFej.Rows(0).Item("Ügyfél adószám"), 12, 2)) & "</countyCode>")
                s.WriteLine("</groupMemberTaxNumber>")
            Else
                s.WriteLine("<customerTaxNumber>")
                s.WriteLine(pt_xml.xt("taxpayerId", pt.XmlStr(Mid(dtFej.Rows(0).Item("Ügyfél adószám"), 1, 8))))
                s.WriteLine(pt_xml.xt("vatCode", pt.XmlStr(Mid(dtFej.Rows(0).Item("Ügyfél adószám"), 10, 1))))
                s.WriteLine(pt_xml.xt("countyCode", pt.XmlStr(Mid(dtFej.Rows(0).Item("Ügyfél adószám"), 12, 2))))
                s.WriteLine("</customerTaxNumber>")
            End If

        End If

        s.WriteLine(pt_xml.xt("customerName", pt.XmlStr(dtFej.Rows(0).Item("Ügyfél neve"))))
        s.WriteLine("<customerAddress>")
        s.WriteLine("<simpleAddress>")
        s.WriteLine(pt_xml.xt("countryCode", "HU"))
        s.WriteLine(pt_xml.xt("postalCode", pt.Strim(pt.CsakSzamEsBetuMaradhat(dtFej.Rows(0).Item("Ügyfél irányítószám"), ""), "")))
        s.WriteLine(pt_xml.xt("city", pt.XmlStr(dtFej.Rows(0).Item("Ügyfél település"))))
        s.WriteLine(pt_xml.xt("additionalAddressDetail", pt.XmlStr(dtFej.Rows(0).Item("Ügyfél cím"), True)))
        s.WriteLine("</simpleAddress>")
        s.WriteLine("</customerAddress>")
        s.WriteLine("</customerInfo>")
        s.WriteLine("<invoiceDetail>")
        ' The invoice category is fixed to NORMAL, and line amounts are likewise written only in
        ' the lineAmountsNormal form.
        s.WriteLine(pt_xml.xt("invoiceCategory", "NORMAL"))
        s.WriteLine(pt_xml.xt("invoiceDeliveryDate", pt.XmlDatum(dtFej.Rows(0).Item("Teljesítés dátuma"))))

        Dim Penznem As String = dtFej.Rows(0).Item("Pénznem")

        ' Any currency text that contains "FT", in any case, is reported as HUF; "Ft" becomes
        ' "HUF". HUF also controls the exchange rate written below and the summary decimals.
        If InStr(UCase(Penznem), "FT") > 0 Then
            Penznem = "HUF"
        End If
        s.WriteLine(pt_xml.xt("currencyCode", Penznem))

        ' A foreign currency writes the header's Árfolyam with 2 decimals, and HUF writes the
        ' literal 1. The HUF amounts computed from Árfolyam further down do not use this
        ' substituted value.
        If Penznem <> "HUF" Then
            s.WriteLine(pt_xml.xt("exchangeRate", pt.XmlSzam(dtFej.Rows(0).Item("Árfolyam"), 2)))
        Else
            s.WriteLine(pt_xml.xt("exchangeRate", "1"))
            'nem valutás tétel. fejléc árfolyama olyan mintha 1 lenne. Nincs magyarázat hogy miért.
            'A rendszer mindent áfás pénznemre konvertál
            'vagyis felhasználói logika nincs
        End If

        'cash
        'transfer
        'card
        'voucher
        'other

        Dim nFizetesiMod = "OTHER"

        ' Matching is exact after UCase, so listed spellings such as "KP." map directly. In the
        ' Else case, any other text containing "UTAL" becomes TRANSFER, and everything else stays
        ' OTHER. "UTALVÁNY" is caught by its own Case before that check.
        Select Case UCase(dtFej.Rows(0).Item("Fizetési mód"))
            Case "KÉSZPÉNZ", "KP", "KP.", "KÉZPÉNZ"
                nFizetesiMod = "CASH"
            Case "UTALÁS", "BANKI UTALÁS", "ÁTUTALÁS", "BANKI ÁTUTALÁS"
                nFizetesiMod = "TRANSFER"
            Case "BANKKÁRTYA", "BANKÁRTYA"
                nFizetesiMod = "CARD"
            Case "UTALVÁNY"
                nFizetesiMod = "VOUCHER"
            Case Else
                If InStr(UCase(dtFej.Rows(0).Item("Fizetési mód")), "UTAL") > 0 Then
                    nFizetesiMod = "TRANSFER"
                End If
        End Select

        ' This check runs after the Select, so any text containing "ERZS" ends as VOUCHER, even
        ' text the Select had already mapped to TRANSFER or CASH.
        If InStr(UCase(dtFej.Rows(0).Item("Fizetési mód")), "ERZS") > 0 Then
            nFizetesiMod = "VOUCHER"
        End If

        s.WriteLine(pt_xml.xt("paymentMethod", nFizetesiMod))
        s.WriteLine(pt_xml.xt("paymentDate", pt.XmlDatum(dtFej.Rows(0).Item("Fizetési határidő"))))
        ' cashAccountingIndicator is written only as true, when either the company-level setting
        ' or the per-header supplement flag is set. There is no false value; the element is simply
        ' left out.
        If pt.BVal(dtPt_t_cegadatok.Rows(0).Item("Pénzforgalmi elszámolás")) Or pt.BVal(dtFej.Rows(0).Item("penzforgelsz")) Then
            s.WriteLine(pt_xml.xt("cashAccountingIndicator", "true"))
        End If
        s.WriteLine(pt_xml.xt("invoiceAppearance", IIf(pt.BVal(dtFej.Rows(0).Item("E-számla")), "ELECTRONIC", "PAPER")))
        s.WriteLine("</invoiceDetail>")
        s.WriteLine("</invoiceHead>")
        s.WriteLine("<invoiceLines>")
        ' lineNumber is the 1-based position in the Sorrend order. Line references use
        ' nTetel_offset plus the same position, or a stored reference value for MODIFY lines.
        For ii = 0 To dtTetel.Rows.Count - 1

            s.WriteLine("<line>")
            s.WriteLine(pt_xml.xt("lineNumber", CStr(ii + 1)))


            ' For a cancellation, every line is a CREATE that follows the cancelled invoice's
            ' lines. Plain invoices that are neither cancellations nor corrections get no
            ' lineModificationReference.
            If pt.Sval(dtFej.Rows(0).Item("Érvénytelenített számla pt_m_bizonylat_fej_id")) <> 0 Then

                s.WriteLine("<lineModificationReference>")


                s.WriteLine(pt_xml.xt("lineNumberReference", CStr(nTetel_offset + ii + 1)))
                s.WriteLine(pt_xml.xt("lineOperation", "CREATE"))
                s.WriteLine("</lineModificationReference>")


            Else
                If pt.Strim(dtFej.Rows(0).Item("Helyesbített számla sorszáma"), "") <> "" Then
                    s.WriteLine("<lineModificationReference>")

                    ' A stored reference above zero means this line replaces that line of the
                    ' corrected invoice. Otherwise the line is added after the corrected invoice's
                    ' line count: with 3 lines, ii = 0 gives 4.
                    If dtTetel.Rows(ii).Item("NAV Online Számla lineModificationReference") > 0 Then
                        s.WriteLine(pt_xml.xt("lineNumberReference", CStr(dtTetel.Rows(ii).Item("NAV Online Számla lineModificationReference"))))
                        s.WriteLine(pt_xml.xt("lineOperation", "MODIFY"))

                    Else
                        'Ez hamarosan kikopik, a legújabb verzióban már nem így csináljuk
                        '2015 01 20
                        'alapértelmezett sorok szorzata: ahány helyesbítém, annyiszorozata az eredeti számla sorainak
                        s.WriteLine(pt_xml.xt("lineNumberReference", CStr(nTetel_offset + ii + 1)))
                        s.WriteLine(pt_xml.xt("lineOperation", "CREATE"))

                    End If

                    s.WriteLine("</lineModificationReference>")
                End If
            End If

            ' On an advance invoice every line is flagged as an advance. On a final invoice, only
            ' lines with a negative net value are flagged.
            If dtFej.Rows(0).Item("pt_x_eloleg_vagy_vegszamla_id") = pt.ElolegVagyVegszamla.ElolegSzamla Then
                s.WriteLine(pt_xml.xt("advanceIndicator", "true"))
            End If
            If dtFej.Rows(0).Item("pt_x_eloleg_vagy_vegszamla_id") = pt.ElolegVagyVegszamla.VegSzamla And (dtTetel.Rows(ii).Item("Tétel nettó érték") < 0) Then
                s.WriteLine(pt_xml.xt("advanceIndicator", "true"))
            End If

            ' Product codes are written only when the stored setting
            ' set_sql_chk_VTSZSZJBekapcsolva reads true (the default is "0") and the cleaned,
            ' uppercased classification number is non-empty. Service lines use category SZJ and
            ' all others use VTSZ.
            If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VTSZSZJBekapcsolva", "0")) Then
                Dim nSzam As String = UCase(pt.Strim(pt.CsakSzamEsBetuMaradhat(pt.Strim(dtTetel.Rows(ii).Item("Besorolási szám"), ""), ""), ""))

                If pt.Strim(nSzam, "") <> "" Then
                    s.WriteLine("<productCodes>")
                    s.WriteLine("<productCode>")
                    If pt.BVal(dtTetel.Rows(ii).Item("Szolgáltatás")) Then
                        s.WriteLine(pt_xml.xt("productCodeCategory", "SZJ"))
                    Else
                        s.WriteLine(pt_xml.xt("productCodeCategory", "VTSZ"))
                    End If

                    s.WriteLine(pt_xml.xt("productCodeValue", pt.XmlStr(nSzam)))
                    s.WriteLine("</productCode>")
                    s.WriteLine("</productCodes>")
                End If

            End If
            ' lineExpressionIndicator is always written as true, so quantity, unit and unit price
            ' follow for every line.
            s.WriteLine("<lineExpressionIndicator>true</lineExpressionIndicator>")

            Dim SzolgType = "OTHER"
            'OTHER, SERVICE, PRODUCT

            If Not IsDBNull(dtTetel.Rows(ii).Item("Szolgáltatás")) Then
                s.WriteLine(pt_xml.xt("lineNatureIndicator", IIf(dtTetel.Rows(ii).Item("Szolgáltatás"), "SERVICE", "PRODUCT")))
            End If

            s.WriteLine(pt_xml.xt("lineDescription", pt.XmlStr(dtTetel.Rows(ii).Item("Tétel megnevezés"))))

            s.WriteLine(pt_xml.xt("quantity", pt.XmlNum(dtTetel.Rows(ii).Item("Mennyiség"), 2)))
            ' The NAV unit code and the own unit name are written only when the own unit is
            ' non-empty, not "-", and mapped to a NAV code. Otherwise the unit is OWN with "-" as
            ' its own name.
            If pt.Strim(dtTetel.Rows(ii).Item("Mértékegység"), "") <> "" And
                        pt.Strim(dtTetel.Rows(ii).Item("Mértékegység"), "") <> "-" And
                        pt.Strim(dtTetel.Rows(ii).Item("NAV UnitOfMeasureType"), "") <> "" Then 'Szabályozott mértékegység - 2023 03
                s.WriteLine(pt_xml.xt("unitOfMeasure", pt.XmlStr(dtTetel.Rows(ii).Item("NAV UnitOfMeasureType"))))
                s.WriteLine(pt_xml.xt("unitOfMeasureOwn", pt.XmlStr(dtTetel.Rows(ii).Item("Mértékegység"))))
            Else
                s.WriteLine(pt_xml.xt("unitOfMeasure", pt.XmlStr("OWN")))
                s.WriteLine(pt_xml.xt("unitOfMeasureOwn", pt.XmlStr("-")))
            End If


            s.WriteLine(pt_xml.xt("unitPrice", pt.XmlNum(dtTetel.Rows(ii).Item("Tétel nettó egységár"), 2)))
            s.WriteLine("<lineAmountsNormal>")

            s.WriteLine("<lineNetAmountData>")
            s.WriteLine(pt_xml.xt("lineNetAmount", pt.XmlNum(dtTetel.Rows(ii).Item("Tétel nettó érték"), 2)))

            'Nyilatkozat: hogy helyesen kerekítettek e? Mi nem kontrollálhatjuk. 2015 10 15
            s.WriteLine(pt_xml.xt("lineNetAmountHUF", pt.XmlNum(dtTetelHUF.Select("id=" & dtTetel.Rows(ii).Item("id"))(0).Item("Tétel nettó érték HUF"), 2)))
            s.WriteLine("</lineNetAmountData>")


            s.WriteLine("<lineVatRate>")

            ' A non-zero rate is written as a fraction: 27 becomes 0.27. The column is named
            ' VatRateType in the query; reading it as "vatRateType" works because DataRow lookup
            ' by name falls back to a case-insensitive match.
            If pt.Sval(dtTetel.Rows(ii).Item("ÁFA kulcs")) <> 0 Then
                s.WriteLine(pt_xml.xt("vatPercentage", pt.XmlNum(pt.Sval(dtTetel.Rows(ii).Item("ÁFA kulcs")) / 100, 2)))
            Else
                ' A zero-rate line without a VatRateType stops the whole export through the
                ' handler, so no file path is returned.
                If pt.Strim(dtTetel.Rows(ii).Item("vatRateType"), "") = "" Then Err.Raise(1, , "NAV Online Számla nem készíthető el, mert 0 kulcsos ÁFA mentesség oka nincs beállítva a Törzsadatok / ÁFA kulcsok menüpont alatt.")

                ' The type value is used as the element name. "vatPercentage" writes a 0
                ' percentage, and any other type writes its own element with the value true.
                Select Case pt.Strim(dtTetel.Rows(ii).Item("vatRateType"), "")

                    Case "vatPercentage"
                        s.WriteLine(pt_xml.xt(dtTetel.Rows(ii).Item("vatRateType"), "0"))
                    Case Else
                        s.WriteLine(pt_xml.xt(dtTetel.Rows(ii).Item("vatRateType"), "true"))
                End Select
            End If
            s.WriteLine("</lineVatRate>")

            s.WriteLine("<lineVatData>")
            s.WriteLine(pt_xml.xt("lineVatAmount", pt.XmlNum(dtTetel.Rows(ii).Item("Tétel ÁFA érték"), 2)))
            'Nyilatkozat: hogy helyesen kerekítettek e? Mi nem kontrollálhatjuk. 2015 10 15
            s.WriteLine(pt_xml.xt("lineVatAmountHUF", pt.XmlNum(dtTetel.Rows(ii).Item("Tétel ÁFA érték") * IIf(dtFej.Rows(0).Item("Árfolyam") = 0, 1, dtFej.Rows(0).Item("Árfolyam")), 2)))
            s.WriteLine("</lineVatData>")


            s.WriteLine("<lineGrossAmountData>")
            s.WriteLine(pt_xml.xt("lineGrossAmountNormal", pt.XmlNum(dtTetel.Rows(ii).Item("Tétel bruttó érték"), 2)))
            'Nyilatkozat: hogy helyesen kerekítettek e? Mi nem kontrollálhatjuk. 2015 10 15
            s.WriteLine(pt_xml.xt("lineGrossAmountNormalHUF", pt.XmlNum(dtTetel.Rows(ii).Item("Tétel bruttó érték") * IIf(dtFej.Rows(0).Item("Árfolyam") = 0, 1, dtFej.Rows(0).Item("Árfolyam")), 2)))
            s.WriteLine("</lineGrossAmountData>")
            s.WriteLine("</lineAmountsNormal>")


            ' intermediatedService is written only when the flag is true; a false flag writes
            ' nothing.
            If dtTetel.Rows(ii).Item("Közvetített szolgáltatás") Then
                'true/false mező
                ' Kötelezően kitöltendő ÁFA tv 118.§ 1.o) pont alá eső számla esetén true
                s.WriteLine(pt_xml.xt("intermediatedService", "true"))
                'ez vagy true, vagy hiányzik
            End If
            'Ezt a számla szintről a tételi szintre tette át
            If pt.Sval(dtTetel.Rows(ii).Item("NETA mértéke")) > 0 Then
                s.WriteLine(pt_xml.xt("netaDeclaration", "true"))
            End If
            s.WriteLine("</line>")
        Next
        s.WriteLine("</invoiceLines>")

        s.WriteLine("<invoiceSummary>")
        s.WriteLine("<summaryNormal>")
        Dim nTizedes As Integer = 2

        ' Summary amounts use 0 decimals for HUF and 2 for other currencies. Line amounts above
        ' are always written with 2 decimals.
        nTizedes = IIf(Penznem = "HUF", 0, 2)
        For ii = 0 To dtAfa.Rows.Count - 1

            s.WriteLine("<summaryByVatRate>")
            s.WriteLine("<vatRate>")

            ' This follows the same rate rules as the lines. The check for a missing zero-rate
            ' type exists only in the line loop, and dtAfa reached its VAT type through a
            ' different join.
            If pt.Sval(dtAfa.Rows(ii).Item("ÁFA kulcs")) <> 0 Then
                s.WriteLine(pt_xml.xt("vatPercentage", pt.XmlNum(pt.Sval(dtAfa.Rows(ii).Item("ÁFA kulcs")) / 100, 2)))
            Else
                Select Case pt.Strim(dtAfa.Rows(ii).Item("vatRateType"), "")

                    Case "vatPercentage"
                        s.WriteLine(pt_xml.xt(dtAfa.Rows(ii).Item("vatRateType"), "0"))
                    Case Else
                        s.WriteLine(pt_xml.xt(dtAfa.Rows(ii).Item("vatRateType"), "true"))
                End Select
            End If

            s.WriteLine("</vatRate>")
            s.WriteLine("<vatRateNetData>")
            s.WriteLine(pt_xml.xt("vatRateNetAmount", pt.XmlNum(dtAfa.Rows(ii).Item("Tétel nettó érték"), nTizedes)))
            'Nyilatkozat: hogy helyesen kerekítettek e? Mi nem kontrollálhatjuk. 2015 10 15

            s.WriteLine(pt_xml.xt("vatRateNetAmountHUF", pt.XmlNum(dtAfa.Rows(ii).Item("Tétel nettó érték") * dtFej.Rows(0).Item("Árfolyam"), nTizedes)))
            s.WriteLine("</vatRateNetData>")
            s.WriteLine("<vatRateVatData>")
            s.WriteLine(pt_xml.xt("vatRateVatAmount", pt.XmlNum(dtAfa.Rows(ii).Item("Tétel ÁFA érték"), nTizedes)))
            'Nyilatkozat: hogy helyesen kerekítettek e? Mi nem kontrollálhatjuk. 2015 10 15

            s.WriteLine(pt_xml.xt("vatRateVatAmountHUF", pt.XmlNum(dtAfa.Rows(ii).Item("Tétel ÁFA érték") * dtFej.Rows(0).Item("Árfolyam"), nTizedes)))
            s.WriteLine("</vatRateVatData>")
            s.WriteLine("<vatRateGrossData>")
            s.WriteLine(pt_xml.xt("vatRateGrossAmount", pt.XmlNum(dtAfa.Rows(ii).Item("Tétel bruttó érték"), nTizedes)))
            'Nyilatkozat: hogy helyesen kerekítettek e? Mi nem kontrollálhatjuk. 2015 10 15

            s.WriteLine(pt_xml.xt("vatRateGrossAmountHUF", pt.XmlNum(dtAfa.Rows(ii).Item("Tétel bruttó érték") * dtFej.Rows(0).Item("Árfolyam"), nTizedes)))
            s.WriteLine("</vatRateGrossData>")
            s.WriteLine("</summaryByVatRate>")
        Next

        ' Invoice totals are taken from the stored header values, not recomputed from dtAfa, so
        ' they can differ from the per-rate sums only if the stored header does.
        s.WriteLine(pt_xml.xt("invoiceNetAmount", pt.XmlNum(dtFej.Rows(0).Item("Bizonylat nettó érték"), nTizedes)))
        ' Net and gross HUF totals come from the header view (amount × Árfolyam HUF).
        s.WriteLine(pt_xml.xt("invoiceNetAmountHUF", pt.XmlNum(pt.Sval(dtFejHUF.Rows(0).Item("Bizonylat nettó érték HUF")), nTizedes)))
        s.WriteLine(pt_xml.xt("invoiceVatAmount", pt.XmlNum(dtFej.Rows(0).Item("Bizonylat ÁFA érték"), nTizedes)))
        ' A rate of 0 is treated as 1 here, and this total is always rounded to 0 decimals. The
        ' summary HUF amounts multiply by the rate without that guard.
        s.WriteLine(pt_xml.xt("invoiceVatAmountHUF", pt.XmlNum(dtFej.Rows(0).Item("Bizonylat ÁFA érték") * IIf(dtFej.Rows(0).Item("Árfolyam") = 0, 1, dtFej.Rows(0).Item("Árfolyam")), 0)))

        s.WriteLine("</summaryNormal>")
        s.WriteLine("<summaryGrossData>")
        s.WriteLine(pt_xml.xt("invoiceGrossAmount", pt.XmlNum(dtFej.Rows(0).Item("Bizonylat bruttó érték"), nTizedes)))
        s.WriteLine(pt_xml.xt("invoiceGrossAmountHUF", pt.XmlNum(pt.Sval(dtFejHUF.Rows(0).Item("Bizonylat bruttó érték HUF")), nTizedes)))

        s.WriteLine("</summaryGrossData>")
        s.WriteLine("</invoiceSummary>")
        s.WriteLine("</invoice>")
        s.WriteLine("</invoiceMain>")
        s.WriteLine("</InvoiceData>")
        ' On the success path the writer is closed before the path is returned. Execution never
        ' falls through into hiba because of the Return.
        s.Close()
        Return FileName
hiba:
        ' s is Nothing when the error happens before the writer is created, for example when the
        ' header query returns no row, so only an opened writer is closed.
        If s IsNot Nothing Then s.Close()
        ' The error is reported through HibaUz together with the exception, and the caller
        ' receives "" instead of a path.
        pt.HibaUz(pt_dic.x("NAV online számla XML adatfájl elkészítése nem sikerült."), Err.GetException)
        Return ""
    End Function

End Class
