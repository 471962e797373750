' Builds the InvoiceData XML of the NAV online invoice schema 3.0 for one invoice header id,
' writes it to a temporary file and returns the file's path, or an empty string after reporting a
' failure. Szamla2Xml_30 first validates the VAT exemption setup, the exchange rate, the customer
' tax number and the buyer data that some exemption codes require; any Err.Raise jumps to the L0
' handler. It loads the header, line, VAT-group and company rows into the class fields dtFej,
' dtTetel, dtAfa and dtPt_t_cegadatok, then writes the document top-down: the reference block for
' corrections and cancellations, supplier and customer data, invoice details, lines and the
' summary. VatRate30Tartalma writes the vatRate content for both the lines and the summary groups
' from the same exemption fields. As side effects, a missing customer address or group id is
' copied from the customer master onto the header row in the database.
Partial Public Class cls_NAV_2018_onlineszamla
    ''' <summary>
    ''' nPt_m_bizonylat_fej_id is the pt_m_bizonylat_fej id. The result is the full path of the
    ''' written XML, or "" if any step raised, so callers must test for the empty string.
    ''' </summary>
    Function Szamla2Xml_30(ByVal nPt_m_bizonylat_fej_id As Integer) As String
        ' Every Err.Raise below, and any runtime error such as Rows(0) on an empty result, lands
        ' at L0. That handler closes the writer if it exists, reports the failure through
        ' pt.HibaUz and returns "".
        On Error GoTo L0
        Dim Xml As String
        Dim i As Integer
        ' This offset is added to lineNumber to form lineNumberReference in corrections and
        ' cancellations. It stays 0 for ordinary invoices.
        Dim iLineNumberCorrection As Integer = 0
        Dim bModifyWithoutMaster As Boolean = False

        Dim sAFAMentessegHatarozatlan_tetelmegnevezesek As String = ""
        ' On False, the call has filled the string with the item names whose exemption is
        ' undecided, and that text becomes the error message.
        If pt_nav.NAV30_AFA_mentesseg_beallitva(True, sAFAMentessegHatarozatlan_tetelmegnevezesek) = False Then
            Err.Raise(1, , sAFAMentessegHatarozatlan_tetelmegnevezesek)
        End If

        ' This multiplier converts document-currency amounts into the HUF fields. It stays 1 when
        ' the document is in the bookkeeping currency.
        Dim fArfolyam As Double = 1
        Dim dNettoErtek As Double = 0
        Dim dAfaErtek As Double = 0
        Dim dBruttoErtek As Double = 0
        pt.BizonylatNettoAfaBruttoErteke(nPt_m_bizonylat_fej_id, dNettoErtek, dAfaErtek, dBruttoErtek, True)

        ' The header is read with LIMIT 1; if the id does not exist, Rows(0) below raises and the
        ' handler reports it. The joins add the EU flag of the customer's country and the
        ' community tax number from the customer master, which the OTHER branch uses as fallbacks.
        dtFej = pt.SQL.Sql2DataTable("SELECT pt_m_bizonylat_fej.*, pt_m_bizonylat_fej_nav_zaradek.[kulonb_szer_szab], pt_m_bizonylat_fej_nav_zaradek.penzforgelsz," &
                                  "pt_t_orszag.[EU tagállam],pt_t_ugyfel.[Adószám közösségi] AS [Ügyfél adószám közösségi törzsben] " &
                                  "FROM pt_m_bizonylat_fej " &
                                  "LEFT JOIN pt_m_bizonylat_fej_nav_zaradek ON pt_m_bizonylat_fej_nav_zaradek.pt_m_bizonylat_fej_id=pt_m_bizonylat_fej.id " &
                                  "LEFT JOIN pt_t_orszag ON pt_t_orszag.[Ország]=pt_m_bizonylat_fej.[Ügyfél ország] " &
                                  "LEFT JOIN pt_t_ugyfel ON pt_t_ugyfel.id=pt_m_bizonylat_fej.[pt_t_ugyfel_id] " &
                                  "WHERE pt_m_bizonylat_fej.id=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)

        ' A document in another currency than the bookkeeping one must carry a real rate, so 0 and
        ' 1 are rejected. For example, a EUR invoice with Árfolyam 390 gives fArfolyam 390, and a
        ' line net of 100.00 then becomes a lineNetAmountHUF of 39000.00.
        If pt.Strim(dtFej.Rows(0).Item("Pénznem"), "", False) <> pt.drPt_t_cegadatok.Item("Könyvvezetés pénznem") Then
            fArfolyam = pt.Sval(dtFej.Rows(0).Item("Árfolyam"))
            If fArfolyam = 0 Or fArfolyam = 1 Then
                Err.Raise(1, , "Árfolyam értéke nem lehet " & fArfolyam & ". A bizonylat pénzneme " & dtFej.Rows(0).Item("Pénznem") & ", a könyvvezetési pénznem pedig " & pt.drPt_t_cegadatok.Item("Könyvvezetés pénznem") & ".")
            End If
        Else
            If fArfolyam = 0 Then
                fArfolyam = 1
            End If
        End If

        ' A missing customer address is filled in the database from the master billing address.
        ' dtFej was loaded before this update, so the filled value is also copied into dtFej for
        ' customerAddress in this run.
        If pt.Strim(dtFej.Rows(0).Item("Ügyfél cím"), "", False) = "" Then
            Dim dttxxx As DataTable = pt.SQL.Sql2DataTable("SELECT [Számlázási cím] FROM pt_t_ugyfel WHERE [id]=" & dtFej.Rows(0).Item("pt_t_ugyfel_id") & " LIMIT 1", False, Nothing)
            If dttxxx.Rows.Count = 1 Then
                If pt.Strim(dttxxx.Rows(0).Item("Számlázási cím"), "", False) <> "" Then
                    pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Ügyfél cím]='" & pt.SqlT(dttxxx.Rows(0).Item("Számlázási cím"), -1, -1) & "' WHERE [id]=" & dtFej.Rows(0).Item("id"), False, -1, True, 60, -1, "", "id")
                    dtFej.Rows(0).Item("Ügyfél cím") = dttxxx.Rows(0).Item("Számlázási cím")
                End If
            End If
        End If

        ' The format check applies only to customers in Hungary with a non-empty tax number;
        ' foreign or empty numbers pass unchecked.
        If pt.MagyarOrszag(dtFej.Rows(0).Item("Ügyfél ország")) Then
            If pt.Strim(dtFej.Rows(0).Item("Ügyfél adószám"), "", False) <> "" Then
                If Not pt.MagyarAdoszam(dtFej.Rows(0).Item("Ügyfél adószám")) Then
                    Err.Raise(1, , "NAV XML 3.0 nem tud elkészülni mert az ügyfél adószáma hibás formátumban van megadva: " & pt.Strim(dtFej.Rows(0).Item("Ügyfél adószám"), "", False))
                End If
            End If
        End If

        ' The name is built from the temp folder, the id padded to 8 digits, a timestamp, then
        ' _storno or _modify. For example, a cancellation for id 1234 gives
        ' onlineszamla_00001234_<yyyyMMddHHmmss>_storno.xml. When both fields are set, storno
        ' wins.
        Xml = System.IO.Path.GetTempPath & "onlineszamla_" & Format(nPt_m_bizonylat_fej_id, "00000000") & "_" & Format(Now, "yyyyMMddHHmmss")
        If pt.Sval(dtFej.Rows(0).Item("Érvénytelenített számla pt_m_bizonylat_fej_id")) <> 0 Then
            Xml &= "_storno"
        Else
            If pt.Strim(dtFej.Rows(0).Item("Helyesbített számla sorszáma"), "", False) <> "" Then
                Xml &= "_modify"
            End If
        End If
        Xml &= ".xml"

        ' Supplier data comes from the company row linked to the document. The global
        ' pt.drPt_t_cegadatok row is used only for the bookkeeping currency and the small-business
        ' flag.
        dtPt_t_cegadatok = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_cegadatok WHERE [id]=" & dtFej.Rows(0).Item("pt_t_cegadatok_id") & " LIMIT 1", False, Nothing)

        Dim SelectStr As String
        ' This query returns one row per invoice line, ordered by Sorrend, so lineNumber follows
        ' that order. The exemption fields are joined by VAT name only.
        SelectStr = "SELECT pt_m_bizonylat_tetel.*" _
                    & ",pt_t_tetel.[Szolgáltatás],pt_v_t_mennyisegiegyseg.[NAV UnitOfMeasureType]" _
                    & ", pt_v_t_afakulcs.[NAV OSZ30 ÁFA mentesség oka típus], pt_v_t_afakulcs.[NAV OSZ30 ÁFA mentesség oka érték], pt_v_t_afakulcs.[NAV OSZ30 ÁFA mentesség oka jelentés] " _
                    & "FROM pt_m_bizonylat_tetel " _
                    & "LEFT JOIN pt_t_tetel ON pt_t_tetel.id=pt_t_tetel_id " _
                    & "LEFT JOIN pt_v_t_mennyisegiegyseg ON pt_v_t_mennyisegiegyseg.id=pt_m_bizonylat_tetel.pt_t_mennyisegiegyseg_id " _
                    & "LEFT JOIN pt_v_t_afakulcs ON (pt_v_t_afakulcs.[ÁFA neve]=pt_m_bizonylat_tetel.[ÁFA neve]) " _
                    & "WHERE pt_m_bizonylat_tetel.pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id _
                    & " ORDER BY pt_m_bizonylat_tetel.[Sorrend]"

        dtTetel = pt.SQL.Sql2DataTable(SelectStr, False, Nothing)

        ' These are the groups for summaryByVatRate: line amounts are summed per combination of
        ' rate, VAT key id, VatRateType and exemption type, value and meaning. Unlike the line
        ' query, the join matches the VAT key by id or by name.
        dtAfa = pt.SQL.Sql2DataTable("SELECT pt_m_bizonylat_tetel.[ÁFA kulcs],pt_m_bizonylat_tetel.[pt_t_afakulcs_id],pt_v_t_afakulcs.[VatRateType],pt_v_t_afakulcs.[NAV OSZ30 ÁFA mentesség oka típus], pt_v_t_afakulcs.[NAV OSZ30 ÁFA mentesség oka érték], pt_v_t_afakulcs.[NAV OSZ30 ÁFA mentesség oka jelentés],SUM([Tétel nettó érték]) AS [Tétel nettó érték], SUM([Tétel ÁFA érték]) AS [Tétel ÁFA érték],SUM([Tétel bruttó érték]) AS [Tétel bruttó érték] " _
                    & "FROM pt_m_bizonylat_tetel " _
                    & "LEFT JOIN pt_v_t_afakulcs ON (pt_v_t_afakulcs.[id]=pt_m_bizonylat_tetel.[pt_t_afakulcs_id] OR pt_v_t_afakulcs.[ÁFA neve]=pt_m_bizonylat_tetel.[ÁFA neve]) " _
                    & "WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id _
                    & " GROUP BY pt_v_t_afakulcs.[NAV OSZ30 ÁFA mentesség oka típus],pt_v_t_afakulcs.[NAV OSZ30 ÁFA mentesség oka érték],pt_v_t_afakulcs.[NAV OSZ30 ÁFA mentesség oka jelentés],pt_m_bizonylat_tetel.[ÁFA kulcs],pt_v_t_afakulcs.[VatRateType],pt_m_bizonylat_tetel.[pt_t_afakulcs_id]", False, Nothing)

        ' This validation loop runs before the writer is constructed, so a rejection here happens
        ' before this method creates any output.
        For i = 0 To dtAfa.Rows.Count - 1
            If dtAfa.Rows(i).Item("NAV OSZ30 ÁFA mentesség oka típus") = "vatExemption" Or dtAfa.Rows(i).Item("NAV OSZ30 ÁFA mentesség oka típus") = "vatOutOfScope" Then
                'Mentes ÁFA sor ellenőrzése, ÁFA kulcs=0 kell legyen!
                If dtAfa.Rows(i).Item("ÁFA kulcs") <> 0 Then
                    Err.Raise(1, , "NAV XML 3.0 nem tud elkészülni mert a számlán szerepel '" & dtAfa.Rows(i).Item("NAV OSZ30 ÁFA mentesség oka típus") & "' ÁFA típusú tétel aminek az ÁFA kulcsa csak nulla lehetne, de " & dtAfa.Rows(i).Item("ÁFA kulcs") & ".")
                End If
            End If
            ' For EUFAD37, EUFADE and KBAET a community tax number on the document is required,
            ' and for all four codes, KBAUK included, it must not start with HU. For example,
            ' KBAUK with an empty number passes, while EUFADE with "HU12345678" passes the first
            ' check and fails the second.
            If pt.UA(dtAfa.Rows(i).Item("NAV OSZ30 ÁFA mentesség oka érték"), -1) = "EUFAD37" Or pt.UA(dtAfa.Rows(i).Item("NAV OSZ30 ÁFA mentesség oka érték"), -1) = "EUFADE" Or pt.UA(dtAfa.Rows(i).Item("NAV OSZ30 ÁFA mentesség oka érték"), -1) = "KBAET" Or pt.UA(dtAfa.Rows(i).Item("NAV OSZ30 ÁFA mentesség oka érték"), -1) = "KBAUK" Then
                If pt.UA(dtAfa.Rows(i).Item("NAV OSZ30 ÁFA mentesség oka érték"), -1) <> "KBAUK" Then
                    'Ezeknél az áfa kulcsoknál kötelező a vevő közösségi adószámának megadása.
                    If pt.Strim(dtFej.Rows(0).Item("Ügyfél adószám közösségi"), "", False) = "" Then
                        Err.Raise(1, , pt.UA(dtAfa.Rows(i).Item("NAV OSZ30 ÁFA mentesség oka érték"), -1) & " áfa kulcs esetében vevő közösségi adószámának megadása kötelező.")
                    End If
                End If
                'Vevő közösségi adószáma nem kezdődhet HU-val.
                If UCase(pt.SLeft(dtFej.Rows(0).Item("Ügyfél adószám közösségi"), 2)) = "HU" Then
                    Err.Raise(1, , "EUFAD37 áfa kulcs esetében vevő közösségi  adószámként kizárólag nem HU közösségi adószám szerepelhet.")
                End If
            End If
            ' These three codes force customerVatStatus to OTHER through the class field, which is
            ' read when the status is decided below; KBAUK sets nothing.
            Select Case pt.UA(dtAfa.Rows(i).Item("NAV OSZ30 ÁFA mentesség oka érték"), -1)
                Case "EUFADE", "EUFAD37", "KBAET"
                    cAfaKulcsSzerintiKotelezoCustomerVatStatus = "OTHER"
            End Select
        Next

        ' xmlWriter is declared at procedure level, so it is Nothing until this line runs, and the
        ' guard at L0 skips Close for errors raised earlier.
        Dim xmlWriter As New SajatXmlWriter(Xml)

        xmlWriter.WriteLine(xv("<?xml version='1.0' encoding='UTF-8'?>"))
        ' The root element declares the data, base and common namespaces. Elements of the base
        ' namespace are written by passing "base:" as the last argument of pt_xml.xt.
        xmlWriter.WriteLine(xv("<InvoiceData xmlns='http://schemas.nav.gov.hu/OSA/3.0/data' xmlns:xsi='http://www.w3.org/2001/XMLSchema-instance' xsi:schemaLocation='http://schemas.nav.gov.hu/OSA/3.0/data invoiceData.xsd' xmlns:common='http://schemas.nav.gov.hu/NTCA/1.0/common' xmlns:base='http://schemas.nav.gov.hu/OSA/3.0/base'>"))
        '  <invoiceNumber>string</invoiceNumber>
        '  <invoiceIssueDate>dtmflData20</invoiceIssueDate>
        '  <completenessIndicator>boolean</completenessIndicator>
        xmlWriter.WriteLine(pt_xml.xt("invoiceNumber", pt.Strim(dtFej.Rows(0).Item("Bizonylat sorszám"), "", False), False, ""))
        ' The issue date is the header's Kelt, and completenessIndicator is always false.
        xmlWriter.WriteLine(pt_xml.xt("invoiceIssueDate", pt.XmlDatum(dtFej.Rows(0).Item("Kelt")), False, ""))
        xmlWriter.WriteLine(pt_xml.xt("completenessIndicator", "false", False, ""))
        iLineNumberCorrection = 0

        ' invoiceMain holds exactly one invoice element, closed at the end of the method.
        xmlWriter.WriteLine("<invoiceMain>")
        xmlWriter.WriteLine("<invoice>")

        ' The modification reference is written only for documents that are not cancellations but
        ' name a corrected invoice number.
        If pt.Sval(dtFej.Rows(0).Item("Érvénytelenített számla pt_m_bizonylat_fej_id")) = 0 And pt.Strim(dtFej.Rows(0).Item("Helyesbített számla sorszáma"), "", False) <> "" Then
            '      <invoiceReference>
            '        <originalInvoiceNumber>string</originalInvoiceNumber>
            '        <modifyWithoutMaster>boolean</modifyWithoutMaster>
            '        <modificationIndex>int</modificationIndex>
            '      </invoiceReference>
            xmlWriter.WriteLine("<invoiceReference>")
            ' The master is looked up by its number among invoice-type documents. If none matches,
            ' Rows(0) raises and generation stops at L0.
            Dim dtMasterInvoice As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [Bizonylat sorszám]=" _
                                                                 & "'" & pt.SqlT(dtFej.Rows(0).Item("Helyesbített számla sorszáma"), -1, -1) & "' " _
                                                                 & "AND [pt_x_bizonylattipus_id]=" & pt.Biztip.Szamla & " " _
                                                                 & "LIMIT 1", False, Nothing)
            Dim dtTetelXX As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & dtMasterInvoice.Rows(0).Item("id"), False, Nothing)
            ' This counts the lines of earlier documents (lower header id, type 3) that are the
            ' referenced invoice itself or earlier corrections of it. For example, 3 lines on the
            ' original and 2 on an earlier correction give 5, so this document's lines reference
            ' 6, 7 and onward.
            dtTetelXX = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_v_m_bizonylat_tetel WHERE [pt_x_bizonylattipus_id]=3 AND [pt_m_bizonylat_fej_id]<" & nPt_m_bizonylat_fej_id & " AND ([Helyesbített számla sorszáma]='" & pt.SqlT(pt.Strim(dtFej.Rows(0).Item("Helyesbített számla sorszáma"), "", False), -1, -1) & "' OR [Bizonylat sorszám]='" & pt.SqlT(pt.Strim(dtFej.Rows(0).Item("Helyesbített számla sorszáma"), "", False), -1, -1) & "')", False, Nothing)
            iLineNumberCorrection = dtTetelXX.Rows(0)(0)
            xmlWriter.WriteLine(pt_xml.xt("originalInvoiceNumber", dtMasterInvoice.Rows(0).Item("Bizonylat sorszám"), False, ""))

            If dtMasterInvoice.Rows(0).Item("NAV Online Számla TransactionID") = "-" Then
                bModifyWithoutMaster = True
            Else
                bModifyWithoutMaster = False
            End If
            xmlWriter.WriteLine(pt_xml.xt("modifyWithoutMaster", IIf(bModifyWithoutMaster, "true", "false"), False, ""))

            Dim iActModificateIndex As Integer = 0
            ' This counts the other non-tmp type-3 headers that correct the same master number and
            ' have an earlier Kelt. COUNT(*) returns one row, so the index is that count plus one:
            ' two earlier corrections give 3. Corrections with the same Kelt as this one are not
            ' counted.
            Dim dtMosify As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_m_bizonylat_fej WHERE [Helyesbített számla sorszáma]='" & pt.SqlT(dtMasterInvoice.Rows(0).Item("Bizonylat sorszám"), -1, -1) & "' " _
                                                          & " AND [Kelt] < '" & pt.SQL.SqlDatum(CDate(dtFej.Rows(0).Item("Kelt")), False, True) & "' AND [tmp]=FALSE AND [id]<>" _
                                                          & nPt_m_bizonylat_fej_id & " AND [pt_x_bizonylattipus_id]=3", False, Nothing)
            If dtMosify.Rows.Count > 0 Then
                iActModificateIndex = pt.Sval(dtMosify.Rows(0).Item(0)) + 1
            End If
            xmlWriter.WriteLine(pt_xml.xt("modificationIndex", iActModificateIndex, False, ""))
            Dim dEredetiDatum As Date = dtFej.Rows(0).Item("Kelt")
            Dim iReferenceTZInnitDifference As Integer = Math.Abs(DateTime.UtcNow.Hour - Now.Hour) * -1
            xmlWriter.WriteLine("</invoiceReference>")
        End If
        ' The cancellation reference is written when a cancelled id is set and is lower than this
        ' document's id. The storno's own lines are then referenced after the cancelled invoice's
        ' lines.
        If pt.Sval(dtFej.Rows(0).Item("Érvénytelenített számla pt_m_bizonylat_fej_id")) <> 0 And nPt_m_bizonylat_fej_id > pt.Sval(dtFej.Rows(0).Item("Érvénytelenített számla pt_m_bizonylat_fej_id")) Then
            '      <invoiceReference>
            '        <originalInvoiceNumber>string</originalInvoiceNumber> --Érvénytelenített számla sorszáma
            '        <modifyWithoutMaster>boolean</modifyWithoutMaster>
            '        <modificationIndex>int</modificationIndex>
            '      </invoiceReference>
            xmlWriter.WriteLine("<invoiceReference>")
            Dim dtErvenytelenitettSzamla As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [id]=" & dtFej.Rows(0).Item("Érvénytelenített számla pt_m_bizonylat_fej_id") & " LIMIT 1", False, Nothing)
            xmlWriter.WriteLine(pt_xml.xt("originalInvoiceNumber", dtErvenytelenitettSzamla.Rows(0).Item("Bizonylat sorszám"), False, ""))

            Dim dEredetiDatum As Date = dtFej.Rows(0).Item("Kelt")

            If dtErvenytelenitettSzamla.Rows(0).Item("NAV Online Számla TransactionID") = "-" Then
                bModifyWithoutMaster = True
            Else
                bModifyWithoutMaster = False
            End If
            xmlWriter.WriteLine(pt_xml.xt("modifyWithoutMaster", IIf(bModifyWithoutMaster, "true", "false"), False, ""))

            Dim iActModificateIndex As Integer = 1
            ' Unlike the modification branch, there is no date filter: every other non-tmp type-3
            ' header correcting the cancelled invoice counts. The index starts at 1, so with two
            ' such headers it is 3.
            Dim dtMosify As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_m_bizonylat_fej WHERE [Helyesbített számla sorszáma]='" & pt.SqlT(dtErvenytelenitettSzamla.Rows(0).Item("Bizonylat sorszám"), -1, -1) & "' " _
                                                          & " AND [tmp]=FALSE AND [id]<>" & nPt_m_bizonylat_fej_id & " AND [pt_x_bizonylattipus_id]=3", False, Nothing)
            If pt.Sval(dtMosify.Rows(0).Item(0)) > 0 Then
                iActModificateIndex += pt.Sval(dtMosify.Rows(0).Item(0))
            End If

            xmlWriter.WriteLine(pt_xml.xt("modificationIndex", iActModificateIndex, False, ""))
            xmlWriter.WriteLine("</invoiceReference>")

            ' The offset equals the cancelled invoice's line count. With 4 lines there, this
            ' storno's lines reference 5, 6 and so on.
            Dim dttxxx As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & dtFej.Rows(0).Item("Érvénytelenített számla pt_m_bizonylat_fej_id"), False, Nothing)
            iLineNumberCorrection = pt.Sval(dttxxx.Rows(0)(0))
        End If

        '      <invoiceHead>
        '        <supplierInfo>
        xmlWriter.WriteLine("<invoiceHead>")
        ' Tax numbers are sliced by position as 8, 1 and 2 characters, with separators at
        ' positions 9 and 11. For example, "12345678-2-41" gives taxpayerId 12345678, vatCode 2
        ' and countyCode 41. The same slicing is used for every tax number below, so the columns
        ' are expected in that separated form.
        Dim sSzamlaKiallitoAdoszama As String = dtPt_t_cegadatok.Rows(0).Item("Adószám")
        ' In development with demo mode on, a fixed number replaces the company's own number.
        If pt.Fejlesztes() And pt.lDemo Then sSzamlaKiallitoAdoszama = "14319813-2-18"
        xmlWriter.WriteLine("<supplierInfo>")

        xmlWriter.WriteLine("<supplierTaxNumber>")
        xmlWriter.WriteLine(pt_xml.xt("taxpayerId", pt.XmlStr(Mid(sSzamlaKiallitoAdoszama, 1, 8), False), False, "base:"))
        xmlWriter.WriteLine(pt_xml.xt("vatCode", pt.XmlStr(Mid(sSzamlaKiallitoAdoszama, 10, 1), False), False, "base:"))
        xmlWriter.WriteLine(pt_xml.xt("countyCode", pt.XmlStr(Mid(sSzamlaKiallitoAdoszama, 12, 2), False), False, "base:"))
        xmlWriter.WriteLine("</supplierTaxNumber>")

        ' The group block appears only when a group id is set. vatCode and countyCode are written
        ' only when their slices are full length, so a bare 8-digit group id yields taxpayerId
        ' alone.
        If pt.Strim(dtPt_t_cegadatok.Rows(0).Item("Csoportazonosító szám"), "", False) <> "" Then
            Dim sSzamlaKiallitoCsoportAdoszama As String = pt.Strim(dtPt_t_cegadatok.Rows(0).Item("Csoportazonosító szám"), "", False)
            xmlWriter.WriteLine("<groupMemberTaxNumber>")
            xmlWriter.WriteLine(pt_xml.xt("taxpayerId", pt.XmlStr(Mid(sSzamlaKiallitoCsoportAdoszama, 1, 8), False), False, "base:"))
            If pt.Strim(Mid(sSzamlaKiallitoCsoportAdoszama, 10, 1), "", False).Length() = 1 Then xmlWriter.WriteLine(pt_xml.xt("vatCode", pt.XmlStr(pt.Strim(Mid(sSzamlaKiallitoCsoportAdoszama, 10, 1), "", False), False), False, "base:"))
            If pt.Strim(Mid(sSzamlaKiallitoCsoportAdoszama, 12, 2), "", False).Length() = 2 Then xmlWriter.WriteLine(pt_xml.xt("countyCode", pt.XmlStr(pt.Strim(Mid(sSzamlaKiallitoCsoportAdoszama, 12, 2), "", False), False), False, "base:"))
            xmlWriter.WriteLine("</groupMemberTaxNumber>")
        End If

        xmlWriter.WriteLine(pt_xml.xt("supplierName", pt.XmlStr(pt.Strim(dtPt_t_cegadatok.Rows(0).Item("Név"), "", False), False), False, ""))
        xmlWriter.WriteLine("<supplierAddress>")
        xmlWriter.WriteLine("<base:simpleAddress>")
        ' The supplier's country is always written as HU.
        xmlWriter.WriteLine(pt_xml.xt("countryCode", "HU", False, "base:"))
        xmlWriter.WriteLine(pt_xml.xt("postalCode", pt.Strim(pt.CsakSzamEsBetuMaradhat(dtPt_t_cegadatok.Rows(0).Item("Székhely irányítószám"), ""), "", False), False, "base:")) '- adataim-Székhely irányítószám
        xmlWriter.WriteLine(pt_xml.xt("city", pt.XmlStr(dtPt_t_cegadatok.Rows(0).Item("Székhely helység"), False), False, "base:")) '- adataim -Székhely helység
        xmlWriter.WriteLine(pt_xml.xt("additionalAddressDetail", pt.XmlStr(dtPt_t_cegadatok.Rows(0).Item("Székhely cím"), True), False, "base:")) '- adataim - Székhely cím
        xmlWriter.WriteLine("</base:simpleAddress>")
        xmlWriter.WriteLine("</supplierAddress>")
        xmlWriter.WriteLine("</supplierInfo>")

        '        <customerInfo>
        '          <customerVatStatus>vatStatus</customerVatStatus>
        xmlWriter.WriteLine("<customerInfo>")

        ' The status is decided in three steps: DOMESTIC or OTHER when either tax number is
        ' present and PRIVATE_PERSON when neither is; then the name-based private-person rule;
        ' then the override set by the VAT keys. For example, a Hungarian customer with only a
        ' community number ends as PRIVATE_PERSON when NevAlapjanCeg rejects the name, whatever
        ' the first step chose, unless a VAT key forced OTHER.
        Dim sCustomerVatStatus As String = ""
        If pt.Strim(dtFej.Rows(0).Item("Ügyfél adószám"), "", False) <> "" Or pt.Strim(dtFej.Rows(0).Item("Ügyfél adószám közösségi"), "", False) <> "" Then
            If pt.MagyarAdoszam(pt.Strim(dtFej.Rows(0).Item("Ügyfél adószám"), "", False)) Then
                sCustomerVatStatus = "DOMESTIC"
            Else
                sCustomerVatStatus = "OTHER"
            End If
        Else
            sCustomerVatStatus = "PRIVATE_PERSON"
        End If

        'Magyarországi, adószám nélküli, név alapján nem cég ügyfél: természetes személy.
        If Not pt.NevAlapjanCeg(dtFej.Rows(0).Item("Ügyfél neve")) And
           pt.MagyarOrszag(dtFej.Rows(0).Item("Ügyfél ország")) And
           pt.Strim(dtFej.Rows(0).Item("Ügyfél adószám"), "", False) = "" Then
            sCustomerVatStatus = "PRIVATE_PERSON"
        End If

        'Az áfa kulcs által előírt vevő státusz felülír mindent.
        If cAfaKulcsSzerintiKotelezoCustomerVatStatus <> "" Then sCustomerVatStatus = cAfaKulcsSzerintiKotelezoCustomerVatStatus
        ' The final status also picks the branches below: DOMESTIC writes the Hungarian tax
        ' number, OTHER writes community or third-country data, and only non-private customers get
        ' a name and address.
        xmlWriter.WriteLine(pt_xml.xt("customerVatStatus", sCustomerVatStatus, False, ""))

        ' When the vatCode digit of the document's tax number is 4, the group form is used: the
        ' group id is written as the main customerTaxNumber, and the document's own number goes
        ' into groupMemberTaxNumber.
        If sCustomerVatStatus = "DOMESTIC" Then
            '          <customerVatData>
            '            <customerTaxNumber>
            '              <taxpayerId>string</taxpayerId>
            '              <vatCode>string</vatCode>
            '              <countyCode>string</countyCode>
            '              <groupMemberTaxNumber>
            If Mid(dtFej.Rows(0).Item("Ügyfél adószám"), 10, 1) = "4" Then
                'Csoportazonosító szám: a bizonylatról, ha ott üres, akkor az ügyfél törzsből.
                Dim sActCsoportTag As String = pt.Strim(dtFej.Rows(0).Item("Ügyfél csoportazonosító szám"), "", False)
                ' When the document carries no group id, the master's is used and written back to
                ' the header, so a later run finds it on the document. If the master row is
                ' missing too, the group fields are sliced from an empty string.
                If sActCsoportTag = "" Then
                    Dim dtTorzsUgyfel As DataTable = pt.SQL.Sql2DataTable("SELECT [Csoportazonosító szám] FROM pt_t_ugyfel WHERE [id]=" & dtFej.Rows(0).Item("pt_t_ugyfel_id") & " " & "LIMIT 1", False, Nothing)
                    If dtTorzsUgyfel.Rows.Count = 1 Then
                        sActCsoportTag = dtTorzsUgyfel.Rows(0).Item("Csoportazonosító szám")
                        pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Ügyfél csoportazonosító szám]='" & pt.SqlT(sActCsoportTag, -1, -1) & "' WHERE [id]=" & dtFej.Rows(0).Item("id"), False, -1, True, 60, -1, "", "id")
                    End If
                End If

                xmlWriter.WriteLine("<customerVatData>")
                xmlWriter.WriteLine("<customerTaxNumber>")
                xmlWriter.WriteLine(pt_xml.xt("taxpayerId", pt.XmlStr(Mid(sActCsoportTag, 1, 8), False), False, "base:"))
                xmlWriter.WriteLine(pt_xml.xt("vatCode", pt.XmlStr(Mid(sActCsoportTag, 10, 1), False), False, "base:"))
                xmlWriter.WriteLine(pt_xml.xt("countyCode", pt.XmlStr(Mid(sActCsoportTag, 12, 2), False), False, "base:"))
                xmlWriter.WriteLine("<groupMemberTaxNumber>")
                xmlWriter.WriteLine(pt_xml.xt("taxpayerId", pt.XmlStr(Mid(dtFej.Rows(0).Item("Ügyfél adószám"), 1, 8), False), False, "base:"))
                xmlWriter.WriteLine(pt_xml.xt("vatCode", pt.XmlStr(Mid(dtFej.Rows(0).Item("Ügyfél adószám"), 10, 1), False), False, "base:"))
                xmlWriter.WriteLine(pt_xml.xt("countyCode", pt.XmlStr(Mid(dtFej.Rows(0).Item("Ügyfél adószám"), 12, 2), False), False, "base:"))
                xmlWriter.WriteLine("</groupMemberTaxNumber>")
                xmlWriter.WriteLine("</customerTaxNumber>")
                xmlWriter.WriteLine("</customerVatData>")
            Else
                If pt.MagyarOrszag(dtFej.Rows(0).Item("Ügyfél ország")) Then
                    If Mid(dtFej.Rows(0).Item("Ügyfél adószám"), 10, 1) = "4" Then
                        Err.Raise(1, , "Az ügyfél adószám mezőben csoportazonosító adószám van feltüntetve, az adószám helyett. Ellenőrizze az ügyfél adatlapon az adószámokat!")
                    End If
                End If
                xmlWriter.WriteLine("<customerVatData>")
                xmlWriter.WriteLine("<customerTaxNumber>")
                xmlWriter.WriteLine(pt_xml.xt("taxpayerId", pt.XmlStr(Mid(dtFej.Rows(0).Item("Ügyfél adószám"), 1, 8), False), False, "base:"))
                xmlWriter.WriteLine(pt_xml.xt("vatCode", pt.XmlStr(Mid(dtFej.Rows(0).Item("Ügyfél adószám"), 10, 1), False), False, "base:"))
                xmlWriter.WriteLine(pt_xml.xt("countyCode", pt.XmlStr(Mid(dtFej.Rows(0).Item("Ügyfél adószám"), 12, 2), False), False, "base:"))
                xmlWriter.WriteLine("</customerTaxNumber>")
                xmlWriter.WriteLine("</customerVatData>")
            End If
        End If

        Dim bErrExit As Boolean = False
        ' For OTHER, EU membership comes from the joined country row, or, when that join found
        ' nothing, from the country code derived from the country name.
        If sCustomerVatStatus = "OTHER" Then
            '          <customerVatData>
            '           <communityVatNumber>string</communityVatNumber>
            '           <thirdStateTaxId>string</thirdStateTaxId>
            '         </customerVatData>
            'EU tagállam esetén közösségi adószám (a bizonylatról, ha ott üres, akkor a törzsből), egyébként harmadik országbeli adóazonosító.
            Dim bEuTagallam As Boolean
            If IsDBNull(dtFej.Rows(0).Item("EU tagállam")) Then
                bErrExit = False
                Dim sOrszagKod As String = pt.Orszag2Orszagkod(pt.Strim(dtFej.Rows(0).Item("Ügyfél ország"), "", False), True, bErrExit)
                bEuTagallam = pt.Orszagkod2EuTagallam(sOrszagKod)
            Else
                bEuTagallam = dtFej.Rows(0).Item("EU tagállam")
            End If
            ' The document's community number comes first, with the master's as fallback; the
            ' result is then passed through CsakSzamEsBetuMaradhat.
            Dim strOtherCommunityVatNumber As String = pt.AmelyikAdatNemUres(pt.Strim(dtFej.Rows(0).Item("Ügyfél adószám közösségi"), "", False), pt.Strim(dtFej.Rows(0).Item("Ügyfél adószám közösségi törzsben"), "", False))
            strOtherCommunityVatNumber = pt.CsakSzamEsBetuMaradhat(strOtherCommunityVatNumber, "")

            ' An EU customer without any community number gets no customerVatData at all. A non-EU
            ' customer always gets thirdStateTaxId, taken from the domestic tax number column.
            If bEuTagallam Then
                If strOtherCommunityVatNumber <> "" Then
                    xmlWriter.WriteLine("<customerVatData>")
                    xmlWriter.WriteLine(pt_xml.xt("communityVatNumber", strOtherCommunityVatNumber, False, ""))
                    xmlWriter.WriteLine("</customerVatData>")
                End If
            Else
                xmlWriter.WriteLine("<customerVatData>")
                xmlWriter.WriteLine(pt_xml.xt("thirdStateTaxId", dtFej.Rows(0).Item("Ügyfél adószám"), False, ""))
                xmlWriter.WriteLine("</customerVatData>")
            End If
        End If
        ' Private persons get neither a name nor an address; every other status gets both.
        If sCustomerVatStatus = "PRIVATE_PERSON" Then
        Else
            '          <customerName>string</customerName>
            '          <customerAddress>
            '            <base:simpleAddress>
            '              <base:countryCode>string</base:countryCode>
            '              <base:postalCode>string</base:postalCode>
            '              <base:city>string</base:city>
            '              <base:additionalAddressDetail>string</base:additionalAddressDetail>
            xmlWriter.WriteLine(pt_xml.xt("customerName", pt.XmlStr(dtFej.Rows(0).Item("Ügyfél neve"), False), False, ""))
            xmlWriter.WriteLine("<customerAddress>")
            xmlWriter.WriteLine("<base:simpleAddress>")
            bErrExit = False
            ' A country name that cannot be resolved to a code stops generation, with a message
            ' pointing to the country master data.
            Dim sCustomerOrszagKod As String = pt.Orszag2Orszagkod(dtFej.Rows(0).Item("Ügyfél ország"), True, bErrExit)
            If sCustomerOrszagKod = "" Then
                Err.Raise(1, , "Országkód meghatározása '" & pt.Strim(dtFej.Rows(0).Item("Ügyfél ország"), "", False) & "' országhoz siertelen. Ellenőrizni kell a Törzsadatok / Országok menüpontban.")
            End If
            xmlWriter.WriteLine(pt_xml.xt("countryCode", sCustomerOrszagKod, False, "base:"))
            xmlWriter.WriteLine(pt_xml.xt("postalCode", pt.Strim(pt.CsakSzamEsBetuMaradhat(dtFej.Rows(0).Item("Ügyfél irányítószám"), ""), "", False), False, "base:"))
            xmlWriter.WriteLine(pt_xml.xt("city", pt.AmelyikAdatNemUres(pt.XmlStr(dtFej.Rows(0).Item("Ügyfél település"), False), "-"), False, "base:"))
            xmlWriter.WriteLine(pt_xml.xt("additionalAddressDetail", pt.XmlStr(dtFej.Rows(0).Item("Ügyfél cím"), True), False, "base:"))
            xmlWriter.WriteLine("</base:simpleAddress>")
            xmlWriter.WriteLine("</customerAddress>")
        End If
        xmlWriter.WriteLine("</customerInfo>")

        '        <invoiceDetail>
        xmlWriter.WriteLine("<invoiceDetail>")
        xmlWriter.WriteLine(pt_xml.xt("invoiceCategory", "NORMAL", False, ""))
        ' The delivery date comes from Teljesítés dátuma. The smallBusinessIndicator after it is
        ' written only as true, based on the global company row pt.drPt_t_cegadatok.
        xmlWriter.WriteLine(pt_xml.xt("invoiceDeliveryDate", pt.XmlDatum(dtFej.Rows(0).Item("Teljesítés dátuma")), False, ""))
        '<smallBusinessIndicator>boolean</smallBusinessIndicator>
        If pt.BVal(pt.drPt_t_cegadatok.Item("Kisadózó")) Then xmlWriter.WriteLine(pt_xml.xt("smallBusinessIndicator", "true", False, ""))
        ' Any currency text containing FT, in any letter case, is normalised to HUF; for example,
        ' "Ft" and "FT" both become HUF.
        Dim sCurrencyTemp As String = dtFej.Rows(0).Item("Pénznem")
        If InStr(UCase(sCurrencyTemp), "FT") > 0 Then sCurrencyTemp = "HUF"
        xmlWriter.WriteLine(pt_xml.xt("currencyCode", sCurrencyTemp, False, "")) '<currencyCode>HUF</currencyCode>
        ' The exchangeRate element uses the Árfolyam HUF column with 2 decimals, while the HUF
        ' amounts below are computed with fArfolyam from the Árfolyam column.
        If sCurrencyTemp <> "HUF" Then
            '<exchangeRate>1</exchangeRate>
            xmlWriter.WriteLine(pt_xml.xt("exchangeRate", pt.XmlSzam(dtFej.Rows(0).Item("Árfolyam HUF"), 2), False, ""))
        Else
            xmlWriter.WriteLine(pt_xml.xt("exchangeRate", "1", False, ""))
        End If
        '<paymentMethod>
        Dim sPaymentMethod As String = ""
        ' Payment texts are matched upper-cased. Unlisted texts containing UTAL become TRANSFER,
        ' and any text containing ERZS is then forced to VOUCHER, overriding the Select result.
        ' When nothing matches, the paymentMethod element is left out.
        Select Case UCase(dtFej.Rows(0).Item("Fizetési mód"))
            Case "KÉSZPÉNZ", "KP", "KP.", "KÉZPÉNZ"
                sPaymentMethod = "CASH"
            Case "UTALÁS", "BANKI UTALÁS", "ÁTUTALÁS", "BANKI ÁTUTALÁS"
                sPaymentMethod = "TRANSFER"
            Case "BANKKÁRTYA", "BANKÁRTYA"
                sPaymentMethod = "CARD"
            Case "UTALVÁNY"
                sPaymentMethod = "VOUCHER"
            Case Else
                If InStr(UCase(dtFej.Rows(0).Item("Fizetési mód")), "UTAL") > 0 Then
                    sPaymentMethod = "TRANSFER"
                End If
        End Select
        If InStr(UCase(dtFej.Rows(0).Item("Fizetési mód")), "ERZS") > 0 Then
            sPaymentMethod = "VOUCHER"
        End If
        If sPaymentMethod <> "" Then
            xmlWriter.WriteLine(pt_xml.xt("paymentMethod", sPaymentMethod, False, ""))
        End If
        xmlWriter.WriteLine(pt_xml.xt("paymentDate", pt.XmlDatum(dtFej.Rows(0).Item("Fizetési határidő")), False, ""))
        ' The cash accounting flag comes from the document's company row and is written only when
        ' set.
        If pt.BVal(dtPt_t_cegadatok.Rows(0).Item("Pénzforgalmi elszámolás")) Then xmlWriter.WriteLine(pt_xml.xt("cashAccountingIndicator", "true", False, ""))
        ' The appearance follows the header's E-számla flag: ELECTRONIC when true, otherwise
        ' PAPER.
        xmlWriter.WriteLine(pt_xml.xt("invoiceAppearance", IIf(pt.BVal(dtFej.Rows(0).Item("E-számla")), "ELECTRONIC", "PAPER"), False, ""))
        xmlWriter.WriteLine("</invoiceDetail>")
        xmlWriter.WriteLine("</invoiceHead>")

        'SZÁMLATÉTELEK-----------------------------------------------
        xmlWriter.WriteLine("<invoiceLines>")
        ' Lines are never marked as merged. Each dtTetel row becomes one line, numbered from 1 in
        ' Sorrend order.
        xmlWriter.WriteLine(pt_xml.xt("mergedItemIndicator", "false", False, ""))
        For i = 0 To dtTetel.Rows.Count - 1
            xmlWriter.WriteLine("<line>")
            xmlWriter.WriteLine(pt_xml.xt("lineNumber", (1 + i), False, ""))
            ' For cancellations, every line is a CREATE whose reference is iLineNumberCorrection
            ' plus its lineNumber. Plain invoices carry no lineModificationReference.
            If pt.Sval(dtFej.Rows(0).Item("Érvénytelenített számla pt_m_bizonylat_fej_id")) <> 0 Then
                '<lineNumberReference>int</lineNumberReference>
                '<lineOperation>operations</lineOperation>
                xmlWriter.WriteLine("<lineModificationReference>")
                xmlWriter.WriteLine(pt_xml.xt("lineNumberReference", iLineNumberCorrection + i + 1, False, ""))
                xmlWriter.WriteLine(pt_xml.xt("lineOperation", "CREATE", False, ""))
                xmlWriter.WriteLine("</lineModificationReference>")
            Else
                If pt.Strim(dtFej.Rows(0).Item("Helyesbített számla sorszáma"), "", False) <> "" Then
                    '<lineNumberReference>int</lineNumberReference>
                    '<lineOperation>operations</lineOperation>
                    xmlWriter.WriteLine("<lineModificationReference>")
                    If False And dtTetel.Rows(i).Item("NAV Online Számla lineModificationReference") > 0 Then
                        xmlWriter.WriteLine(pt_xml.xt("lineNumberReference", dtTetel.Rows(i).Item("NAV Online Számla lineModificationReference"), False, ""))
                        xmlWriter.WriteLine(pt_xml.xt("lineOperation", "MODIFY", False, ""))
                    Else
                        ' Corrections also reference offset plus lineNumber with CREATE, so with
                        ' an offset of 5 the first line references 6.
                        xmlWriter.WriteLine(pt_xml.xt("lineNumberReference", iLineNumberCorrection + (1 + i), False, ""))
                        xmlWriter.WriteLine(pt_xml.xt("lineOperation", "CREATE", False, ""))
                    End If
                    xmlWriter.WriteLine("</lineModificationReference>")
                End If
            End If
            'Előlegszámla
            If dtFej.Rows(0).Item("pt_x_eloleg_vagy_vegszamla_id") = pt.ElolegVagyVegszamla.ElolegSzamla Then
                ' On an advance invoice every line is flagged. On a final invoice, only lines
                ' whose description ElolegreHivatkozoTetelMegnevezes accepts are flagged.
                xmlWriter.WriteLine("<advanceData>")
                xmlWriter.WriteLine(pt_xml.xt("advanceIndicator", "true", False, ""))
                xmlWriter.WriteLine("</advanceData>")
            End If
            'Végszámlán az előlegre hivatkozó tétel
            If dtFej.Rows(0).Item("pt_x_eloleg_vagy_vegszamla_id") = pt.ElolegVagyVegszamla.VegSzamla AndAlso pt.ElolegreHivatkozoTetelMegnevezes(dtTetel.Rows(i).Item("Tétel megnevezés")) Then
                xmlWriter.WriteLine("<advanceData>")
                xmlWriter.WriteLine(pt_xml.xt("advanceIndicator", "true", False, ""))
                xmlWriter.WriteLine("</advanceData>")
            End If
            '<productCodes>
            '<productCode>
            '<productCodeCategory>productCodeCategory</productCodeCategory>
            '<productCodeValue>productCodeValue</productCodeValue>
            '</productCode>
            '</productCodes>
            Dim sTetelBesorolasiSzam As String = UCase(pt.Strim(pt.CsakSzamEsBetuMaradhat(pt.Strim(dtTetel.Rows(i).Item("Besorolási szám"), "", False), ""), "", False))
            ' productCodes appear only when the cleaned, upper-cased classification number is
            ' non-empty. Items whose Szolgáltatás flag is set are tagged SZJ, all others VTSZ.
            If pt.Strim(sTetelBesorolasiSzam, "", False) <> "" Then
                xmlWriter.WriteLine("<productCodes>")
                xmlWriter.WriteLine("<productCode>")
                If pt.BVal(dtTetel.Rows(i).Item("Szolgáltatás")) Then
                    xmlWriter.WriteLine(pt_xml.xt("productCodeCategory", "SZJ", False, ""))
                Else
                    xmlWriter.WriteLine(pt_xml.xt("productCodeCategory", "VTSZ", False, ""))
                End If
                xmlWriter.WriteLine(pt_xml.xt("productCodeValue", pt.XmlStr(sTetelBesorolasiSzam, False), False, ""))
                xmlWriter.WriteLine("</productCode>")
                xmlWriter.WriteLine("</productCodes>")
            End If

            ' lineExpressionIndicator is always true, since every line below carries a quantity, a
            ' unit and a unit price.
            xmlWriter.WriteLine("<lineExpressionIndicator>true</lineExpressionIndicator>")

            Dim sLineNature As String = "OTHER"
            ' When the item has no pt_t_tetel match, Szolgáltatás is DBNull and
            ' lineNatureIndicator is omitted; otherwise the line is marked SERVICE or PRODUCT.
            If Not IsDBNull(dtTetel.Rows(i).Item("Szolgáltatás")) Then
                xmlWriter.WriteLine(pt_xml.xt("lineNatureIndicator", IIf(dtTetel.Rows(i).Item("Szolgáltatás"), "SERVICE", "PRODUCT"), False, ""))
            End If

            ' The limit of 512 characters applies to the text before XmlStr.
            Dim sLineDescription As String = pt.XmlStr(pt.SLeft(dtTetel.Rows(i).Item("Tétel megnevezés"), 512), False)
            xmlWriter.WriteLine(pt_xml.xt("lineDescription", sLineDescription, False, ""))
            '<quantity>quantity</quantity>
            xmlWriter.WriteLine(pt_xml.xt("quantity", pt.XmlNum(dtTetel.Rows(i).Item("Mennyiség"), 6), False, ""))
            '<unitOfMeasure>unitOfMeasure</unitOfMeasure>
            '<unitOfMeasureOwn>string</unitOfMeasureOwn>
            If pt.Strim(dtTetel.Rows(i).Item("Mértékegység"), "", False) <> "" And pt.Strim(dtTetel.Rows(i).Item("Mértékegység"), "", False) <> "-" And pt.Strim(dtTetel.Rows(i).Item("NAV UnitOfMeasureType"), "", False) <> "" Then
                ' A mapped NAV unit type is used only when the own unit text is present and not
                ' "-". Otherwise the unit is written as OWN with "-" as its own text, so a text
                ' such as "db" with no NAV mapping is not written itself.
                xmlWriter.WriteLine(pt_xml.xt("unitOfMeasure", pt.XmlStr(dtTetel.Rows(i).Item("NAV UnitOfMeasureType"), False), False, ""))
                xmlWriter.WriteLine(pt_xml.xt("unitOfMeasureOwn", pt.XmlStr(dtTetel.Rows(i).Item("Mértékegység"), False), False, ""))
            Else
                xmlWriter.WriteLine(pt_xml.xt("unitOfMeasure", pt.XmlStr("OWN", False), False, ""))
                xmlWriter.WriteLine(pt_xml.xt("unitOfMeasureOwn", pt.XmlStr("-", False), False, ""))
            End If

            ' Quantity and unit price are written with 6 decimals; the line amounts below use 2.
            xmlWriter.WriteLine(pt_xml.xt("unitPrice", pt.XmlNum(dtTetel.Rows(i).Item("Tétel nettó egységár"), 6), False, ""))

            xmlWriter.WriteLine("<lineAmountsNormal>")
            xmlWriter.WriteLine("<lineNetAmountData>")
            xmlWriter.WriteLine(pt_xml.xt("lineNetAmount", pt.XmlNum(dtTetel.Rows(i).Item("Tétel nettó érték"), 2), False, ""))
            ' Each HUF value is the document amount times fArfolyam; for example, 100.00 at 390
            ' gives 39000.00. For documents in the bookkeeping currency the factor is 1.
            xmlWriter.WriteLine(pt_xml.xt("lineNetAmountHUF", pt.XmlNum(dtTetel.Rows(i).Item("Tétel nettó érték") * fArfolyam, 2), False, ""))
            xmlWriter.WriteLine("</lineNetAmountData>")
            xmlWriter.WriteLine("<lineVatRate>")
            ' This uses the same helper and the same exemption fields as the summary groups, so a
            ' line's vatRate content matches that of its group.
            VatRate30Tartalma(xmlWriter, pt.Strim(dtTetel.Rows(i).Item("NAV OSZ30 ÁFA mentesség oka típus"), "", False), pt.Strim(dtTetel.Rows(i).Item("NAV OSZ30 ÁFA mentesség oka érték"), "", False), pt.Strim(dtTetel.Rows(i).Item("NAV OSZ30 ÁFA mentesség oka jelentés"), "", False), CInt(pt.Sval(dtTetel.Rows(i).Item("ÁFA kulcs"))), CInt(pt.Sval(dtTetel.Rows(i).Item("pt_t_afakulcs_id"))))
            xmlWriter.WriteLine("</lineVatRate>")
            xmlWriter.WriteLine("<lineVatData>")
            xmlWriter.WriteLine(pt_xml.xt("lineVatAmount", pt.XmlNum(dtTetel.Rows(i).Item("Tétel ÁFA érték"), 2), False, ""))
            xmlWriter.WriteLine(pt_xml.xt("lineVatAmountHUF", pt.XmlNum(dtTetel.Rows(i).Item("Tétel ÁFA érték") * fArfolyam, 2), False, ""))
            xmlWriter.WriteLine("</lineVatData>")
            xmlWriter.WriteLine("<lineGrossAmountData>")
            xmlWriter.WriteLine(pt_xml.xt("lineGrossAmountNormal", pt.XmlNum(dtTetel.Rows(i).Item("Tétel bruttó érték"), 2), False, ""))
            xmlWriter.WriteLine(pt_xml.xt("lineGrossAmountNormalHUF", pt.XmlNum(dtTetel.Rows(i).Item("Tétel bruttó érték") * fArfolyam, 2), False, ""))
            xmlWriter.WriteLine("</lineGrossAmountData>")
            xmlWriter.WriteLine("</lineAmountsNormal>")

            'Adattörlő kódok soronként
            If pt.Strim(dtTetel.Rows(i).Item("Adattörlő kódok"), "", False) <> "" Then
                ' Codes are separated by CRLF. Each non-empty line becomes its own
                ' additionalLineData under the fixed dataName, and blank lines between codes are
                ' skipped.
                Dim aAdattorloKodok() As String = Split(dtTetel.Rows(i).Item("Adattörlő kódok"), vbCrLf)
                For k As Integer = 0 To UBound(aAdattorloKodok)
                    If pt.Strim(aAdattorloKodok(k), "", False) <> "" Then
                        xmlWriter.WriteLine("<additionalLineData>")
                        xmlWriter.WriteLine(pt_xml.xt("dataName", "A10000_VEGLEGES_ADATTORLO_KOD", False, ""))
                        xmlWriter.WriteLine(pt_xml.xt("dataDescription", "Adattörlő kód", False, ""))
                        xmlWriter.WriteLine(pt_xml.xt("dataValue", aAdattorloKodok(k), False, ""))
                        xmlWriter.WriteLine("</additionalLineData>")
                    End If
                Next
            End If
            If dtTetel.Rows(i).Item("Közvetített szolgáltatás") Then
                xmlWriter.WriteLine(pt_xml.xt("intermediatedService", "true", False, ""))
            End If
            ' netaDeclaration is flagged for any positive NETA mértéke; zero or empty leaves it
            ' out.
            If pt.Sval(dtTetel.Rows(i).Item("NETA mértéke")) > 0 Then
                xmlWriter.WriteLine(pt_xml.xt("netaDeclaration", "true", False, ""))
            End If
            xmlWriter.WriteLine("</line>")
        Next

        xmlWriter.WriteLine("</invoiceLines>")

        '      <invoiceSummary>
        '        <summaryNormal>
        xmlWriter.WriteLine("<invoiceSummary>")
        xmlWriter.WriteLine("<summaryNormal>")

        Dim iVatRateDecimalDigitCount As Integer
        ' Per-rate amounts and document-currency totals use 0 decimals for HUF and 2 otherwise.
        iVatRateDecimalDigitCount = IIf(sCurrencyTemp = "HUF", 0, 2)

        ' One summaryByVatRate is written per dtAfa group, in the order the grouped query returned
        ' them.
        For i = 0 To dtAfa.Rows.Count - 1
            xmlWriter.WriteLine("<summaryByVatRate>")
            xmlWriter.WriteLine("<vatRate>")
            VatRate30Tartalma(xmlWriter, pt.Strim(dtAfa.Rows(i).Item("NAV OSZ30 ÁFA mentesség oka típus"), "", False), pt.Strim(dtAfa.Rows(i).Item("NAV OSZ30 ÁFA mentesség oka érték"), "", False), pt.Strim(dtAfa.Rows(i).Item("NAV OSZ30 ÁFA mentesség oka jelentés"), "", False), dtAfa.Rows(i).Item("ÁFA kulcs"), CInt(pt.Sval(dtAfa.Rows(i).Item("pt_t_afakulcs_id"))))
            xmlWriter.WriteLine("</vatRate>")
            xmlWriter.WriteLine("<vatRateNetData>")
            '<vatRateNetAmount>amount</vatRateNetAmount>
            '<vatRateNetAmountHUF>amount</vatRateNetAmountHUF>
            xmlWriter.WriteLine(pt_xml.xt("vatRateNetAmount", pt.XmlNum(dtAfa.Rows(i).Item("Tétel nettó érték"), iVatRateDecimalDigitCount), False, ""))
            xmlWriter.WriteLine(pt_xml.xt("vatRateNetAmountHUF", pt.XmlNum(dtAfa.Rows(i).Item("Tétel nettó érték") * fArfolyam, iVatRateDecimalDigitCount), False, ""))
            xmlWriter.WriteLine("</vatRateNetData>")
            xmlWriter.WriteLine("<vatRateVatData>")
            xmlWriter.WriteLine(pt_xml.xt("vatRateVatAmount", pt.XmlNum(dtAfa.Rows(i).Item("Tétel ÁFA érték"), iVatRateDecimalDigitCount), False, ""))
            xmlWriter.WriteLine(pt_xml.xt("vatRateVatAmountHUF", pt.XmlNum(dtAfa.Rows(i).Item("Tétel ÁFA érték") * fArfolyam, iVatRateDecimalDigitCount), False, ""))
            xmlWriter.WriteLine("</vatRateVatData>")

            xmlWriter.WriteLine("<vatRateGrossData>")
            xmlWriter.WriteLine(pt_xml.xt("vatRateGrossAmount", pt.XmlNum(dtAfa.Rows(i).Item("Tétel bruttó érték"), iVatRateDecimalDigitCount), False, ""))
            xmlWriter.WriteLine(pt_xml.xt("vatRateGrossAmountHUF", pt.XmlNum(dtAfa.Rows(i).Item("Tétel bruttó érték") * fArfolyam, iVatRateDecimalDigitCount), False, ""))
            xmlWriter.WriteLine("</vatRateGrossData>")
            xmlWriter.WriteLine("</summaryByVatRate>")
        Next

        ' Invoice totals come from the header's Bizonylat columns and are not recomputed from the
        ' groups above.
        xmlWriter.WriteLine(pt_xml.xt("invoiceNetAmount", pt.XmlNum(dtFej.Rows(0).Item("Bizonylat nettó érték"), iVatRateDecimalDigitCount), False, ""))
        ' invoiceNetAmountHUF and invoiceVatAmountHUF are always written with 2 decimals, while
        ' invoiceGrossAmountHUF below follows iVatRateDecimalDigitCount.
        xmlWriter.WriteLine(pt_xml.xt("invoiceNetAmountHUF", pt.XmlNum(pt.Sval(dtFej.Rows(0).Item("Bizonylat nettó érték") * fArfolyam), 2), False, ""))
        xmlWriter.WriteLine(pt_xml.xt("invoiceVatAmount", pt.XmlNum(dtFej.Rows(0).Item("Bizonylat ÁFA érték"), iVatRateDecimalDigitCount), False, ""))
        xmlWriter.WriteLine(pt_xml.xt("invoiceVatAmountHUF", pt.XmlNum(dtFej.Rows(0).Item("Bizonylat ÁFA érték") * fArfolyam, 2), False, ""))

        xmlWriter.WriteLine("</summaryNormal>")
        '        <summaryGrossData>
        xmlWriter.WriteLine("<summaryGrossData>")
        xmlWriter.WriteLine(pt_xml.xt("invoiceGrossAmount", pt.XmlNum(dtFej.Rows(0).Item("Bizonylat bruttó érték"), iVatRateDecimalDigitCount), False, ""))
        xmlWriter.WriteLine(pt_xml.xt("invoiceGrossAmountHUF", pt.XmlNum(pt.Sval(dtFej.Rows(0).Item("Bizonylat bruttó érték") * fArfolyam), iVatRateDecimalDigitCount), False, ""))
        xmlWriter.WriteLine("</summaryGrossData>")
        xmlWriter.WriteLine("</invoiceSummary>")
        xmlWriter.WriteLine("</invoice>")
        xmlWriter.WriteLine("</invoiceMain>")
        xmlWriter.WriteLine("</InvoiceData>")
        ' The file is closed here on success, and at L0 after a failure.
        xmlWriter.Close()

        ' The path is returned only after all closing tags are written and the writer is closed.
        Return Xml
L0:
        ' Control reaches here after any raised or runtime error; Close is repeated because the
        ' success path's Close was skipped.
        If xmlWriter IsNot Nothing Then xmlWriter.Close()
        ' The message includes the header id, so the failing invoice can be found; the exception
        ' details come from Err.GetException.
        pt.HibaUz(pt_dic.x("NAV online számla XML adatfájl elkészítése nem sikerült.") & " Bizonylat ID=" & nPt_m_bizonylat_fej_id & " (Ezzel a sorszámmal a számla megkereshető!)", Err.GetException, False, True, False, "")
        ' The empty string is the only failure signal this method gives its callers.
        Return ""
    End Function 'Szamla2Xml_30

End Class
