''' <summary>
''' EDIFACT messages (EANCOM, directory D.96A): INVOIC and DESADV of a document, PRICAT of the items
''' with an EDI code. Each is one interchange: UNA, UNB, UNH … UNT, UNZ. The syntax identifier is
''' UNOW level 4 (UTF-8, as the files are written), the separators are the default ones
''' (: + . ? ' ). Parties are identified by their GLN (EDI kód): the sender is the company, the
''' recipient the customer.
''' </summary>
Public Class cls_Edifact

    Private aSzegmensek As New List(Of String)
    Private nLinSzam As Integer = 0

    ''' <summary>
    ''' The invoice (BGM 380) or, for a cancelling invoice, the credit note (381) of the document.
    ''' Returns the interchange text, or "" after an error message.
    ''' </summary>
    Public Function INVOIC(nPt_m_bizonylat_fej_id As Integer) As String
        If Not pt.Fejlesztes() Then On Error GoTo hiba
        Dim drFej As DataRow = Fejlec(nPt_m_bizonylat_fej_id)
        Dim dtTetelek As DataTable = Tetelek(nPt_m_bizonylat_fej_id)
        Dim lStorno As Boolean = pt.Sval(drFej("Érvénytelenített számla pt_m_bizonylat_fej_id")) > 0

        UzenetKezdete("INVOIC", "EAN008")
        Szegmens("BGM", IIf(lStorno, "381", "380"), E(drFej("Bizonylat sorszám")), "9")
        Dtm("137", drFej("Kelt"))
        Dtm("35", drFej("Teljesítés dátuma"))
        Hivatkozasok(drFej)
        If lStorno Then Szegmens("RFF", "IV:" & E(drFej("Érvénytelenített bizonylat sorszám")))
        Felek(drFej, True)
        Szegmens("CUX", "2:" & E(drFej("Pénznem")) & ":4")
        Szegmens("PAT", "1")
        Dtm("13", drFej("Fizetési határidő"))

        Dim oAfa As New SortedDictionary(Of Decimal, Decimal())
        Dim nTetelekNetto As Decimal = 0
        For Each dr As DataRow In dtTetelek.Rows
            TetelAzonositas(dr, "47", dr("Mennyiség"))
            Szegmens("MOA", "203:" & Szam(dr("Tétel nettó érték")))
            Szegmens("PRI", "AAA:" & Szam(dr("Tétel nettó egységár")))
            Szegmens("TAX", "7", "VAT", "", "", ":::" & Szam(dr("ÁFA kulcs")), AfaKategoria(dr("ÁFA kulcs")))
            Dim nKulcs As Decimal = pt.Sval(dr("ÁFA kulcs"))
            If Not oAfa.ContainsKey(nKulcs) Then oAfa.Add(nKulcs, New Decimal() {0, 0})
            oAfa(nKulcs)(0) += pt.Sval(dr("Tétel nettó érték"))
            oAfa(nKulcs)(1) += pt.Sval(dr("Tétel ÁFA érték"))
            nTetelekNetto += pt.Sval(dr("Tétel nettó érték"))
        Next

        Szegmens("UNS", "S")
        Szegmens("CNT", "2:" & nLinSzam)
        Szegmens("MOA", "77:" & Szam(drFej("Bizonylat bruttó érték")))
        Szegmens("MOA", "79:" & Szam(nTetelekNetto))
        Szegmens("MOA", "125:" & Szam(drFej("Bizonylat nettó érték")))
        Szegmens("MOA", "124:" & Szam(drFej("Bizonylat ÁFA érték")))
        ' The VAT summary, one group per rate: taxable amount and tax amount.
        For Each kv As KeyValuePair(Of Decimal, Decimal()) In oAfa
            Szegmens("TAX", "7", "VAT", "", "", ":::" & Szam(kv.Key), AfaKategoria(kv.Key))
            Szegmens("MOA", "125:" & Szam(kv.Value(0)))
            Szegmens("MOA", "124:" & Szam(kv.Value(1)))
        Next
        Return Interchange(drFej("Eladó EDI kód"), drFej("Vevő EDI kód"), pt.BVal(drFej("EDI teszt üzemmód")))
hiba:
        pt.HibaUz("EDIFACT INVOIC üzenet készítése nem sikerült.", Err.GetException(), False, True, False, "")
        Return ""
    End Function

    ''' <summary>
    ''' Writes the despatch advice of the document into cFileName. When packing data was recorded
    ''' (pt_m_bizonylat_rakomany) every package is a level of its own with its type, count, SSCC and
    ''' loaded quantity; otherwise the document's lines are sent with their quantities.
    ''' </summary>
    Public Sub DESADV(nPt_m_bizonylat_fej_id As Integer, cFileName As String)
        If Not pt.Fejlesztes() Then On Error GoTo hiba
        Dim drFej As DataRow = Fejlec(nPt_m_bizonylat_fej_id)
        Dim dtTetelek As DataTable = Tetelek(nPt_m_bizonylat_fej_id)
        Dim dtRakomany As DataTable = pt.SQL.Sql2DataTableP("SELECT [pt_m_bizonylat_tetel_id],[Mennyiség rakodva],[Csomag típus],[Csomag mennyiség],[Csomag SSCC kód] FROM pt_m_bizonylat_rakomany " &
                                                           "WHERE [pt_m_bizonylat_fej_id]=? ORDER BY [pt_m_bizonylat_tetel_id],[id]", {nPt_m_bizonylat_fej_id}, False)

        UzenetKezdete("DESADV", "EAN007")
        Szegmens("BGM", "351", E(drFej("Bizonylat sorszám")), "9")
        Dtm("137", drFej("Kelt"))
        Dtm("11", drFej("Teljesítés dátuma"))
        Hivatkozasok(drFej)
        Felek(drFej, False)
        Szegmens("CPS", "1")
        If dtRakomany.Rows.Count = 0 Then
            For Each dr As DataRow In dtTetelek.Rows
                TetelAzonositas(dr, "12", dr("Mennyiség"))
            Next
        Else
            Dim nCps As Integer = 1
            For Each drR As DataRow In dtRakomany.Rows
                nCps += 1
                Szegmens("CPS", CStr(nCps), "1")
                Szegmens("PAC", Szam(pt.Sval(drR("Csomag mennyiség"))), "", E(drR("Csomag típus")))
                If pt.Strim(drR("Csomag SSCC kód")) <> "" Then
                    Szegmens("PCI", "33E")
                    Szegmens("GIN", "BJ", E(drR("Csomag SSCC kód")))
                End If
                Dim aTetel As DataRow() = dtTetelek.Select("[id]=" & pt.Sval(drR("pt_m_bizonylat_tetel_id")))
                If aTetel.Length > 0 Then TetelAzonositas(aTetel(0), "12", drR("Mennyiség rakodva"))
            Next
        End If
        Szegmens("CNT", "2:" & nLinSzam)
        IO.File.WriteAllText(cFileName, Interchange(drFej("Eladó EDI kód"), drFej("Vevő EDI kód"), pt.BVal(drFej("EDI teszt üzemmód"))), New System.Text.UTF8Encoding(False))
        Exit Sub
hiba:
        pt.HibaUz("EDIFACT DESADV üzenet készítése nem sikerült: " & cFileName, Err.GetException(), False, True, False, "")
    End Sub

    ''' <summary>
    ''' Price catalogue of the active items that have an EDI code, with their net selling prices,
    ''' for a partner chosen from those with an EDI code. Returns "" when no partner is chosen, no
    ''' item qualifies or an error occurred.
    ''' </summary>
    Public Function PRICAT_Letrehoz() As String
        If Not pt.Fejlesztes() Then On Error GoTo hiba
        Dim nPartner As Integer = pt.GriddelValaszt("SELECT [id],[Számlázási név],[EDI kód] FROM pt_t_ugyfel WHERE COALESCE([EDI kód],'')<>'' AND [Aktív]=TRUE ORDER BY [Számlázási név]",
                                                    pt_dic.x("A PRICAT üzenet címzettje (EDI kóddal rendelkező partner):"))
        If nPartner <= 0 Then Return ""
        Dim drPartner As DataRow = pt.SQL.Sql2DataTableP("SELECT [EDI kód],[Számlázási név],[Számlázási cím],[Számlázási település],[Számlázási irányítószám],[Számlázási ország],[EDI teszt üzemmód] FROM pt_t_ugyfel WHERE [id]=? LIMIT 1", {nPartner}, False).Rows(0)
        Dim dtTetelek As DataTable = pt.SQL.Sql2DataTable("SELECT [EDI kód],[Vonalkód],[Cikkszám],[Megnevezés] AS [Tétel megnevezés],[Mértékegység],[Eladási nettó egységár],[Pénznem] FROM pt_v_t_tetel " &
                                                          "WHERE [Aktív]=TRUE AND COALESCE([EDI kód],'')<>'' ORDER BY [Megnevezés]", False, Nothing)
        If dtTetelek.Rows.Count = 0 Then
            pt_MsgBox.MsgBox(pt_dic.x("Nincs EDI kóddal rendelkező aktív tétel."), MsgBoxStyle.Information, "PRICAT")
            Return ""
        End If
        Dim drCeg As DataRow = pt.drPt_t_cegadatok

        UzenetKezdete("PRICAT", "EAN008")
        Szegmens("BGM", "9", Format(Now, "yyyyMMddHHmm"), "9")
        Dtm("137", Today)
        Dtm("194", Today)
        Szegmens("NAD", "BY", Gln(drPartner("EDI kód")), "", Reszek(drPartner("Számlázási név"), 35, 5), Reszek(drPartner("Számlázási cím"), 35, 4),
                 Reszek(drPartner("Számlázási település"), 35, 1), "", Reszek(drPartner("Számlázási irányítószám"), 9, 1), OrszagKod(drPartner("Számlázási ország")))
        Szegmens("NAD", "SU", Gln(drCeg("EDI kód")), "", Reszek(drCeg("Név"), 35, 5), Reszek(drCeg("Székhely cím"), 35, 4),
                 Reszek(drCeg("Székhely helység"), 35, 1), "", Reszek(drCeg("Székhely irányítószám"), 9, 1), OrszagKod(drCeg("Székhely ország")))
        Szegmens("CUX", "2:" & E(drCeg("Könyvvezetés pénznem")) & ":8")
        Szegmens("PGI", "2")
        For Each dr As DataRow In dtTetelek.Rows
            TetelAzonositas(dr, "", Nothing)
            Szegmens("PRI", "AAA:" & Szam(dr("Eladási nettó egységár")) & ":::1:" & Mertekegyseg(dr("Mértékegység")))
            Szegmens("CUX", "2:" & E(dr("Pénznem")) & ":8")
        Next
        Szegmens("CNT", "2:" & nLinSzam)
        Return Interchange(drCeg("EDI kód"), drPartner("EDI kód"), pt.BVal(drPartner("EDI teszt üzemmód")))
hiba:
        pt.HibaUz("EDIFACT PRICAT üzenet készítése nem sikerült.", Err.GetException(), False, True, False, "")
        Return ""
    End Function

    '--------------------------------------------------------------------------------------------

    Private Function Fejlec(nPt_m_bizonylat_fej_id As Integer) As DataRow
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT f.[Bizonylat sorszám],f.[Kelt],f.[Teljesítés dátuma],f.[Fizetési határidő],f.[Pénznem],f.[Bizonylat nettó érték],f.[Bizonylat ÁFA érték],f.[Bizonylat bruttó érték]," &
            "f.[Vevői rendelés sorszáma],f.[Vevői rendelés dátuma],f.[Érvénytelenített számla pt_m_bizonylat_fej_id],f.[Érvénytelenített bizonylat sorszám]," &
            "f.[Ügyfél neve],f.[Ügyfél cím],f.[Ügyfél település],f.[Ügyfél irányítószám],f.[Ügyfél ország],f.[Ügyfél adószám],COALESCE(NULLIF(f.[Ügyfél EDI kód],''),u.[EDI kód]) AS [Vevő EDI kód]," &
            "u.[Számlabefogadó GLN],u.[EDI teszt üzemmód],c.[EDI kód] AS [Eladó EDI kód],c.[Név] AS [Eladó név],c.[Adószám] AS [Eladó adószám],c.[Székhely cím] AS [Eladó cím]," &
            "c.[Székhely helység] AS [Eladó település],c.[Székhely irányítószám] AS [Eladó irányítószám],c.[Székhely ország] AS [Eladó ország]," &
            "sz.[EDI kód] AS [Szállítási EDI kód],sz.[Név] AS [Szállítási név],sz.[Cím] AS [Szállítási cím],sz.[Helység] AS [Szállítási helység],sz.[Irányítószám] AS [Szállítási irányítószám],sz.[Ország] AS [Szállítási ország] " &
            "FROM pt_v_m_bizonylat_fej f LEFT JOIN pt_t_ugyfel u ON u.[id]=f.[pt_t_ugyfel_id] LEFT JOIN pt_t_cegadatok c ON c.[id]=f.[pt_t_cegadatok_id] " &
            "LEFT JOIN pt_m_bizonylat_fej_szallitasicim sz ON sz.[pt_m_bizonylat_fej_id]=f.[id] WHERE f.[id]=? LIMIT 1", {nPt_m_bizonylat_fej_id}, False)
        If dt.Rows.Count = 0 Then Err.Raise(1, , "Nem található a bizonylat: " & nPt_m_bizonylat_fej_id)
        Return dt.Rows(0)
    End Function

    Private Function Tetelek(nPt_m_bizonylat_fej_id As Integer) As DataTable
        Return pt.SQL.Sql2DataTableP("SELECT [id],[EDI kód],[Vonalkód],[Cikkszám],[Tétel megnevezés],[Mennyiség],[Mértékegység],[Tétel nettó egységár],[Tétel nettó érték],[ÁFA kulcs],[Tétel ÁFA érték] " &
                                    "FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=? ORDER BY [Sorrend]", {nPt_m_bizonylat_fej_id}, False)
    End Function

    ''' <summary>
    ''' The buyer's order the document answers.
    ''' </summary>
    Private Sub Hivatkozasok(drFej As DataRow)
        If pt.Strim(drFej("Vevői rendelés sorszáma")) = "" Then Exit Sub
        Szegmens("RFF", "ON:" & E(drFej("Vevői rendelés sorszáma")))
        Dtm("171", drFej("Vevői rendelés dátuma"))
    End Sub

    ''' <summary>
    ''' Buyer and supplier with name, address and VAT number, the delivery point when the document
    ''' has a delivery address, and for invoices the invoicee when the customer has one.
    ''' </summary>
    Private Sub Felek(drFej As DataRow, lSzamla As Boolean)
        Szegmens("NAD", "BY", Gln(drFej("Vevő EDI kód")), "", Reszek(drFej("Ügyfél neve"), 35, 5), Reszek(drFej("Ügyfél cím"), 35, 4),
                 Reszek(drFej("Ügyfél település"), 35, 1), "", Reszek(drFej("Ügyfél irányítószám"), 9, 1), OrszagKod(drFej("Ügyfél ország")))
        If pt.Strim(drFej("Ügyfél adószám")) <> "" Then Szegmens("RFF", "VA:" & E(drFej("Ügyfél adószám")))
        Szegmens("NAD", "SU", Gln(drFej("Eladó EDI kód")), "", Reszek(drFej("Eladó név"), 35, 5), Reszek(drFej("Eladó cím"), 35, 4),
                 Reszek(drFej("Eladó település"), 35, 1), "", Reszek(drFej("Eladó irányítószám"), 9, 1), OrszagKod(drFej("Eladó ország")))
        If pt.Strim(drFej("Eladó adószám")) <> "" Then Szegmens("RFF", "VA:" & E(drFej("Eladó adószám")))
        If pt.Strim(drFej("Szállítási EDI kód")) <> "" OrElse pt.Strim(drFej("Szállítási név")) <> "" Then
            Szegmens("NAD", "DP", Gln(drFej("Szállítási EDI kód")), "", Reszek(drFej("Szállítási név"), 35, 5), Reszek(drFej("Szállítási cím"), 35, 4),
                     Reszek(drFej("Szállítási helység"), 35, 1), "", Reszek(drFej("Szállítási irányítószám"), 9, 1), OrszagKod(drFej("Szállítási ország")))
        End If
        If lSzamla AndAlso pt.Strim(drFej("Számlabefogadó GLN")) <> "" Then Szegmens("NAD", "IV", Gln(drFej("Számlabefogadó GLN")))
    End Sub

    ''' <summary>
    ''' LIN with the item's EDI code (its GTIN) or barcode, the supplier's article number, the
    ''' description and, when cQtyMinosito is given, the quantity.
    ''' </summary>
    Private Sub TetelAzonositas(dr As DataRow, cQtyMinosito As String, oMennyiseg As Object)
        nLinSzam += 1
        Dim cKod As String = pt.Strim(dr("EDI kód"))
        If cKod = "" Then cKod = pt.Strim(dr("Vonalkód"))
        Szegmens("LIN", CStr(nLinSzam), "", IIf(cKod = "", "", E(cKod) & ":EN"))
        If pt.Strim(dr("Cikkszám")) <> "" Then Szegmens("PIA", "1", E(dr("Cikkszám")) & ":SA")
        Szegmens("IMD", "F", "", ":::" & Reszek(dr("Tétel megnevezés"), 35, 2))
        If cQtyMinosito <> "" Then Szegmens("QTY", cQtyMinosito & ":" & Szam(oMennyiseg) & ":" & Mertekegyseg(dr("Mértékegység")))
    End Sub

    '--------------------------------------------------------------------------------------------

    Private Sub UzenetKezdete(cUzenetTipus As String, cEancomVerzio As String)
        aSzegmensek = New List(Of String)
        nLinSzam = 0
        Szegmens("UNH", "1", cUzenetTipus & ":D:96A:UN:" & cEancomVerzio)
    End Sub

    ''' <summary>
    ''' Adds a segment of already escaped data elements; empty elements at the end are left out.
    ''' </summary>
    Private Sub Szegmens(cTag As String, ParamArray aElemek() As String)
        Dim n As Integer = aElemek.Length
        Do While n > 0 AndAlso aElemek(n - 1) = ""
            n -= 1
        Loop
        Dim cSzegmens As String = cTag
        For i As Integer = 0 To n - 1
            cSzegmens &= "+" & aElemek(i)
        Next
        aSzegmensek.Add(cSzegmens)
    End Sub

    Private Sub Dtm(cMinosito As String, oDatum As Object)
        If IsDBNull(oDatum) OrElse IsNothing(oDatum) Then Exit Sub
        Szegmens("DTM", cMinosito & ":" & CDate(oDatum).ToString("yyyyMMdd") & ":102")
    End Sub

    ''' <summary>
    ''' Closes the message (UNT with its segment count, UNH and UNT included) and wraps it in the
    ''' interchange. The control reference is the creation time; 0035 marks a test interchange.
    ''' </summary>
    Private Function Interchange(oFelado As Object, oCimzett As Object, lTeszt As Boolean) As String
        Szegmens("UNT", CStr(aSzegmensek.Count + 1), "1")
        Dim cHivatkozas As String = Format(Now, "yyMMddHHmmss")
        Dim sb As New System.Text.StringBuilder("UNA:+.? '")
        sb.Append("UNB+UNOW:4+" & E(oFelado) & ":14+" & E(oCimzett) & ":14+" & Format(Now, "yyyyMMdd") & ":" & Format(Now, "HHmm") & "+" & cHivatkozas & IIf(lTeszt, "++++++1", "") & "'")
        For Each cSzegmens As String In aSzegmensek
            sb.Append(cSzegmens).Append("'")
        Next
        sb.Append("UNZ+1+" & cHivatkozas & "'")
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' The release character ? goes before each service character in the data.
    ''' </summary>
    Private Function E(oSzoveg As Object) As String
        Dim c As String = pt.Strim(oSzoveg)
        c = Replace(c, "?", "??")
        c = Replace(c, "'", "?'")
        c = Replace(c, "+", "?+")
        c = Replace(c, ":", "?:")
        Return Replace(Replace(c, vbCr, ""), vbLf, " ")
    End Function

    ''' <summary>
    ''' Cuts a text into at most nDb components of nHossz characters (e.g. a name of 5 × 35).
    ''' </summary>
    Private Function Reszek(oSzoveg As Object, nHossz As Integer, nDb As Integer) As String
        Dim c As String = Replace(Replace(pt.Strim(oSzoveg), vbCr, ""), vbLf, " ")
        Dim aReszek As New List(Of String)
        Do While c <> "" AndAlso aReszek.Count < nDb
            aReszek.Add(E(Left(c, nHossz)))
            c = Mid(c, nHossz + 1)
        Loop
        Return String.Join(":", aReszek)
    End Function

    Private Function Gln(oKod As Object) As String
        If pt.Strim(oKod) = "" Then Return ""
        Return E(oKod) & "::9"
    End Function

    Private Function OrszagKod(oOrszag As Object) As String
        If pt.Strim(oOrszag) = "" Then Return ""
        Return E(pt.Orszag2Orszagkod(pt.Strim(oOrszag)))
    End Function

    Private Function Szam(oErtek As Object) As String
        Return pt.Sval(oErtek).ToString("0.####", Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Function AfaKategoria(oKulcs As Object) As String
        Return IIf(pt.Sval(oKulcs) > 0, "S", "E")
    End Function

    ''' <summary>
    ''' UN/ECE recommendation 20 unit codes; an unknown unit counts as piece.
    ''' </summary>
    Private Function Mertekegyseg(oMertekegyseg As Object) As String
        Select Case pt.UA(pt.Strim(oMertekegyseg), -1)
            Case "KG", "KILO", "KILOGRAMM" : Return "KGM"
            Case "L", "LITER" : Return "LTR"
            Case "M", "MÉTER" : Return "MTR"
            Case "M2", "NM" : Return "MTK"
            Case "ÓRA" : Return "HUR"
            Case Else : Return "PCE"
        End Select
    End Function
End Class
