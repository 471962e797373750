' Prints a valued warehouse movement document, reports an item's stock, and fills lists and grids
' with an item's expiry-date and LOT versions. It also copies shelf locations onto movement lines
' and keeps a moving weighted average net purchase price for each item and warehouse. Reads go
' through views with the SQL helper. The routines that write only queue their statements with
' SQL.Add2Transaction, so the caller must start the transaction beforehand and commit it
' afterwards. The two average-price functions return -1 when any precondition fails and queue
' nothing in that case, so a caller can test for -1 before committing.
Imports System.Data
Imports Devart.Data.PostgreSql

Partial Module pt_raktar

    ''' <summary>
    ''' Builds the header label/value pairs from the first row of the movement's line view, then
    ''' prints the lines with unit price and values. The header needs at least one line row, because
    ''' Rows(0) is read without a count check.
    ''' </summary>
    Public Sub RaktarBizonylatNyomtatasa_Ertekkel(ByVal nPt_raktar_mozgas_fej_id As Integer)

        Dim dt1 As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id, False, Nothing)

        ' The array starts with one slot, and every later label grows it by one with ReDim
        ' Preserve. UBound therefore always points at the slot just added, so each pair's label
        ' and value must be set in that order before the next ReDim.
        Dim sCimkeAdatok(0) As cls_printing.str_CimkeAdattal

        sCimkeAdatok(UBound(sCimkeAdatok)).cCimke = "Raktár:"
        sCimkeAdatok(UBound(sCimkeAdatok)).cErtek = dt1.Rows(0).Item("Alap raktár elnevezése") & vbNewLine & dt1.Rows(0).Item("Alap raktár címe")

        ReDim Preserve sCimkeAdatok(UBound(sCimkeAdatok) + 1)
        sCimkeAdatok(UBound(sCimkeAdatok)).cCimke = "Partner:"

        ' When the partner warehouse name is non-empty, the partner block shows that warehouse's
        ' name and address. Otherwise it falls back to the partner customer's name with an empty
        ' second line.
        If Strim(dt1.Rows(0).Item("Partner raktár elnevezése"), "", False) <> "" Then
            sCimkeAdatok(UBound(sCimkeAdatok)).cErtek = dt1.Rows(0).Item("Partner raktár elnevezése") & vbNewLine & dt1.Rows(0).Item("Partner raktár címe")
        Else
            sCimkeAdatok(UBound(sCimkeAdatok)).cErtek = dt1.Rows(0).Item("Partner ügyfél neve") & vbNewLine & ""
        End If

        ReDim Preserve sCimkeAdatok(UBound(sCimkeAdatok) + 1)
        sCimkeAdatok(UBound(sCimkeAdatok)).cCimke = "Kelt"
        sCimkeAdatok(UBound(sCimkeAdatok)).cErtek = dt1.Rows(0).Item("Kelt")

        ReDim Preserve sCimkeAdatok(UBound(sCimkeAdatok) + 1)
        sCimkeAdatok(UBound(sCimkeAdatok)).cCimke = "Sorszám:"
        sCimkeAdatok(UBound(sCimkeAdatok)).cErtek = dt1.Rows(0).Item("Bizonylat sorszáma")

        ReDim Preserve sCimkeAdatok(UBound(sCimkeAdatok) + 1)
        sCimkeAdatok(UBound(sCimkeAdatok)).cCimke = "Külső biz. sorszáma:"
        sCimkeAdatok(UBound(sCimkeAdatok)).cErtek = dt1.Rows(0).Item("Külső bizonylat sorszáma")

        ReDim Preserve sCimkeAdatok(UBound(sCimkeAdatok) + 1)
        sCimkeAdatok(UBound(sCimkeAdatok)).cCimke = "Pénznem:"
        sCimkeAdatok(UBound(sCimkeAdatok)).cErtek = dt1.Rows(0).Item("Pénznem")

        ' The exchange-rate pair is added only when the rate differs from 1. A rate of exactly 1
        ' leaves it out, so the header keeps six pairs instead of seven.
        If (dt1.Rows(0).Item("Árfolyam") <> 1) Then

            ReDim Preserve sCimkeAdatok(UBound(sCimkeAdatok) + 1)
            sCimkeAdatok(UBound(sCimkeAdatok)).cCimke = "Árfolyam:"
            sCimkeAdatok(UBound(sCimkeAdatok)).cErtek = dt1.Rows(0).Item("Árfolyam")

        End If


        'Tétel mezők:
        Dim cTetelSzokozMezok As String = ""
        Dim lEgyebCellaformazasokLehetnekTetelMezokre = False
        Dim nCellaSzelessegekTetelMezo() As String = Nothing

        ' Each field starts with a comma because the string is appended directly after
        ' [Mértékegység] in the SELECT list.
        cTetelSzokozMezok = ",[Tétel nettó egységár],[Tétel nettó érték],[Tétel bruttó érték]"
        lEgyebCellaformazasokLehetnekTetelMezokre = True
        nCellaSzelessegekTetelMezo = {"Tétel nettó érték", "Tétel bruttó érték"}


        ' The optional item fields are spliced in before [Tétel megjegyzés], so the string must be
        ' empty or end with a comma. The two fields are removed only when their exact text,
        ' including the trailing comma, occurs in it.
        Dim cStrOpcionalisMezok As String = OpcionalisTetelMezok("", "", "", "", True)
        cStrOpcionalisMezok = Replace(cStrOpcionalisMezok, "[Besorolási szám],", "")
        cStrOpcionalisMezok = Replace(cStrOpcionalisMezok, "[Keresztreferencia cikkszámok],", "")

        Dim cLotLejaratOszlopok As String = ""
        ' Expiry and LOT columns are added only when their settings are on. Each begins with a
        ' comma so that it follows [Tétel megnevezés] directly.
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese", "") Then cLotLejaratOszlopok += ",[Lejárati dátum] AS [Lej.dátum] "
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_LOTkezelese", "") Then cLotLejaratOszlopok += ",[LOT szám] AS [LOT] "


        ' The second title line reads kiadás when Irány is -1 and bevételezés for any other value.
        ' Lines come out in [id] order, and the document number is passed as the last argument.
        Call Sql2Print("SELECT [Tétel megnevezés]" & cLotLejaratOszlopok & ", " & cStrOpcionalisMezok & _
                    "[Tétel megjegyzés],[Mennyiség],[Mértékegység] " &
                       cTetelSzokozMezok & " FROM pt_v_raktar_mozgas_tetel " &
                       "WHERE [pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & " " &
                       "ORDER BY [id]",
                        "Raktár bizonylat értékkel" & vbNewLine &
                        "- " & IIf(dt1.Rows(0).Item("Irány") = -1, "kiadás", "bevételezés") & " -", sCimkeAdatok,
                        dt1.Rows(0).Item("Bizonylat megjegyzés"),
                        nCellaSzelessegekTetelMezo,
                        lEgyebCellaformazasokLehetnekTetelMezokre,
                       Nothing, Nothing, False, Nothing, 0, False, Nothing, "", Nothing, False,
                       dt1.Rows(0).Item("Bizonylat sorszáma"))

    End Sub

    ''' <summary>
    ''' Sums the free quantity over all stock rows of the item and clamps a negative total to zero.
    ''' For example, rows of +5 and -8 give -3, so the function returns 0.
    ''' </summary>
    Public Function SzabadMennyiseg(ByVal nPt_t_tetel_id As Integer) As Double
        Dim dt1 As DataTable = SQL.Sql2DataTable("SELECT SUM([Szabad mennyiség]) AS [Szabad mennyiség] FROM pt_v_raktar_keszlet WHERE [pt_t_tetel_id]=" & nPt_t_tetel_id, False, Nothing)
        Return Math.Max(Sval(dt1.Rows(0).Item(0)), 0)

    End Function

    ''' <summary>
    ''' Shows the item's stock in every warehouse, ordered by quantity. Rows flagged as tour vehicle
    ''' stock are filtered out unless lTuraraktarakatIsMutassa is True.
    ''' </summary>
    Public Sub TetelKeszletenekMutatasaGridben(ByVal aPt_t_tetel_id() As Integer, Optional ByVal lTuraraktarakatIsMutassa As Boolean = False)

        Dim cOpcMezok As String = Strim(OpcionalisTetelMezok("", "", "", "", False), "", False)

        ' Here the optional fields close the SELECT list, so a trailing comma left by
        ' OpcionalisTetelMezok is cut off. The IIf below then adds a leading comma only when
        ' fields remain.
        If SRight(cOpcMezok, 1) = "," Then cOpcMezok = SLeft(cOpcMezok, cOpcMezok.Length - 1)

        Call SqlMutat("SELECT [Raktár elnevezése],[Polchely],[Mennyiség],[Lefoglalt mennyiség],[Szabad mennyiség],[Mértékegység],[Megnevezés],[Tétel ID] " &
                      IIf(cOpcMezok = "", "", "," & cOpcMezok) & " " &
                          "FROM pt_v_raktar_keszlet " &
                          "WHERE [pt_t_tetel_id] IN " & SQL.Array2WhereInhez(aPt_t_tetel_id) & " " &
                          IIf(lTuraraktarakatIsMutassa, "", "AND [Túra gépkocsi készlete]=FALSE ") &
                          "ORDER BY [Mennyiség]",
                      "Tétel készlet adatok - összes raktárban", False, False, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Returns True only when module 40 is present and the expiry-date setting, the LOT setting, or
    ''' both are on.
    ''' </summary>
    Public Function TetelKezelLejaratiDatumotVagyLototFunkcioBekapcsolva() As Boolean

        If VanIlyenModul(40, False) Then
            If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese", "") OrElse EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_LOTkezelese", "") Then Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Checks the global switch first, then the item's own LOT and expiry flags. A missing item row
    ''' yields False.
    ''' </summary>
    Public Function TetelKezelLejaratiDatumotVagyLotot(ByVal nPt_t_tetel_id As Integer) As Boolean

        If TetelKezelLejaratiDatumotVagyLototFunkcioBekapcsolva() Then

            Dim dt1 As DataTable = SQL.Sql2DataTable("SELECT [LOT kezelése],[Lejárati dátum kezelése] FROM pt_t_tetel WHERE [id]=" & nPt_t_tetel_id & " LIMIT 1", False, Nothing)

            If dt1.Rows.Count = 1 Then
                If dt1.Rows(0).Item("LOT kezelése") OrElse dt1.Rows(0).Item("Lejárati dátum kezelése") Then Return True
            End If

        End If

        Return False

    End Function

    ''' <summary>
    ''' Each entry's text joins expiry date, LOT, quantity and unit with spaces, and CONCAT_WS skips
    ''' null parts. The entry's value is the stock row [id]. Entries are sorted by expiry date, then
    ''' quantity.
    ''' </summary>
    Public Sub TetelLejaratEsLotverzioi2Cmb(ByVal nPt_t_raktarak_id As Integer, ByVal nPt_t_tetel_id As Integer, ByRef cmb As ComboBox)

        Dim cSql As String = ""
        cSql += "SELECT CONCAT_WS(' ',[Lejárati dátum],[LOT szám],[Mennyiség],[Mértékegység]),[id] "
        cSql += "FROM pt_v_raktar_keszlet_lejaratidatum "
        cSql += "WHERE [pt_t_raktarak_id]=" & nPt_t_raktarak_id & " "
        cSql += "AND [pt_t_tetel_id]=" & nPt_t_tetel_id & " "
        cSql += "ORDER BY [Lejárati dátum],[Mennyiség] "
        SQL.Sql2ComboBox(cSql, cmb, Nothing, False, "", "Összes")

    End Sub

    ''' <summary>
    ''' The expiry and LOT columns follow the same settings as the print routine. [Mennyiség],
    ''' [Mértékegység] and [id] are always selected, and the ordering stays by expiry date even when
    ''' that column is not shown.
    ''' </summary>
    Public Sub TetelLejaratEsLotverzioi2UsrGrd(ByVal nPt_t_raktarak_id As Integer, ByVal nPt_t_tetel_id As Integer, ByRef usrgrd As usr_datagridview)

        Dim cSql As String = ""
        cSql += "SELECT "
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese", "") Then cSql += "[Lejárati dátum],"
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_LOTkezelese", "") Then cSql += "[LOT szám],"
        cSql += "[Mennyiség],[Mértékegység],[id] "
        cSql += "FROM pt_v_raktar_keszlet_lejaratidatum "
        cSql += "WHERE [pt_t_raktarak_id]=" & nPt_t_raktarak_id & " "
        cSql += "AND [pt_t_tetel_id]=" & nPt_t_tetel_id & " "
        cSql += "ORDER BY [Lejárati dátum],[Mennyiség] "
        usrgrd.Adatfeltoltes(cSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)

    End Sub

    ''' <summary>
    ''' For every line of the movement head, finds the stock row of the same item in the head's base
    ''' warehouse and its shelf. It then queues an UPDATE that copies the shelf id onto the line.
    ''' Both the read and the writes belong to the caller's open transaction.
    ''' </summary>
    Public Sub RaktarMozgasTetel_RaktarakPolchelyId_Feltoltese(ByVal nPt_raktar_mozgas_fej_id As Integer)

        Dim dt As DataTable = SQL.Sql2DataTableTranzakcioban(
            "SELECT DISTINCT " &
                "pt_raktar_mozgas_tetel.[id], " &
                "pt_raktar_mozgas_fej.[Alap pt_t_raktarak_id], " &
                "pt_raktar_mozgas_tetel.[pt_t_tetel_id], " &
                "pt_t_raktarak_polchely.[Polchely], " &
                "pt_raktar_keszlet.[pt_t_raktarak_polchely_id] " &
            "FROM pt_raktar_mozgas_fej " &
                "LEFT JOIN pt_raktar_mozgas_tetel ON pt_raktar_mozgas_tetel.[pt_raktar_mozgas_fej_id]=pt_raktar_mozgas_fej.[id] " &
                "LEFT JOIN pt_raktar_keszlet ON pt_raktar_keszlet.[pt_t_tetel_id]=pt_raktar_mozgas_tetel.[pt_t_tetel_id] AND pt_raktar_keszlet.[pt_t_raktarak_id]=pt_raktar_mozgas_fej.[Alap pt_t_raktarak_id] " &
                "LEFT JOIN pt_t_raktarak_polchely ON pt_t_raktarak_polchely.[id]=pt_raktar_keszlet.pt_t_raktarak_polchely_id " &
            "WHERE pt_raktar_mozgas_fej.id =" & nPt_raktar_mozgas_fej_id
       )

        For i As Integer = 0 To dt.Rows.Count - 1
            ' Because of the LEFT JOINs, lines whose stock row is missing or has no shelf come
            ' back with an empty Polchely and are skipped. An item stocked on several shelves
            ' yields several rows, and an update is queued for each in row order.
            If Strim(dt.Rows(i).Item("Polchely"), "", False) <> "" Then
                SQL.Add2Transaction("UPDATE pt_raktar_mozgas_tetel SET [pt_t_raktarak_polchely_id]=" & dt.Rows(i).Item("pt_t_raktarak_polchely_id") & " " &
                    "WHERE [id]=" & dt.Rows(i).Item("id"), -1, -1, False, "id")
            End If

        Next

    End Sub

    ''' <summary>
    ''' Caches in a Static variable whether any shelf row exists: -1 means not yet checked, 1 means
    ''' yes and 0 means no. After the first call the database is not asked again for the life of the
    ''' process, so shelves created later are not seen. Any cached value other than 1 returns False.
    ''' </summary>
    Public Function PolchelyHasznalatban() As Boolean

        Static qPolchelyHasznalatban As Decimal = -1

        If qPolchelyHasznalatban = -1 Then
            If SQL.Sql2DataTable("SELECT 1 FROM pt_t_raktarak_polchely LIMIT 1", False, Nothing).Rows.Count > 0 Then
                qPolchelyHasznalatban = 1
                Return True
            Else
                qPolchelyHasznalatban = 0
                Return False
            End If
        Else
            Select Case qPolchelyHasznalatban
                Case 1
                    Return True
                Case 2
                    Return False
                Case Else
                    Return False
            End Select
        End If

    End Function

#Region "Csúsztatott nettó beszerzési átlagár"
    ''' <summary>
    ''' Recomputes the moving average after a receipt line and returns the new average, or -1.
    ''' Preconditions are an open transaction, positive ids, a non-negative price, an existing line
    ''' with a positive quantity and a non-empty currency on its head, and an existing stock row.
    ''' The stock quantity read here must already include this receipt.
    ''' </summary>
    Public Function CsusztatottNettoBeszerzesiAtlagarFrissitese(ByVal nPt_raktar_mozgas_tetel_id As Integer, ByVal nPt_t_raktarak_id As Integer, ByVal nBeveteliNettoEgysegarKV As Decimal) As Decimal
        'Kiadás-bevételezés esetén nincs tranzakció indítás, ahhoz, hogy így működjön, hívás előtt kell indítani.

        If Not SQL.lTransactionActive Then Return -1

        If nPt_raktar_mozgas_tetel_id <= 0 Then Return -1

        If nPt_t_raktarak_id <= 0 Then Return -1

        If nBeveteliNettoEgysegarKV < 0 Then Return -1

        '[Mennyiség] >0, mivel nem lehet kiadásról a készletbe vinni, csökkenteni, ellenőrizni kell kiadó bizonylatoknál és módosításnál, nem számolhatunk a raktáron kívül.
        Dim dt As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT pt_raktar_mozgas_tetel.[pt_t_tetel_id],pt_raktar_mozgas_tetel.[Mennyiség],pt_raktar_mozgas_fej.[Rögzítés időpontja],pt_raktar_mozgas_fej.[Pénznem KV] FROM pt_raktar_mozgas_tetel JOIN pt_raktar_mozgas_fej ON pt_raktar_mozgas_fej.[id]=pt_raktar_mozgas_tetel.[pt_raktar_mozgas_fej_id] WHERE pt_raktar_mozgas_tetel.[id]=" & nPt_raktar_mozgas_tetel_id & " LIMIT 1")

        If dt.Rows.Count <> 1 Then Return -1

        Dim nPt_t_tetel_id As Integer = dt.Rows(0).Item("pt_t_tetel_id")

        Dim nMennyiseg As Decimal = dt.Rows(0).Item("Mennyiség")
        If nMennyiseg <= 0 Then Return -1

        Dim dMutatoDatum As DateTime = dt.Rows(0).Item("Rögzítés időpontja")
        Dim cMutatoPenznem As String = Strim(dt.Rows(0).Item("Pénznem KV"), "", False)
        If cMutatoPenznem = "" Then Return -1

        ' FOR UPDATE locks the stock row until the transaction ends, so two receipts for the same
        ' item and warehouse cannot interleave their calculations.
        Dim dt1 As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT [Mennyiség] FROM pt_raktar_keszlet WHERE [pt_t_raktarak_id]=" & nPt_t_raktarak_id & " AND [pt_t_tetel_id]=" & nPt_t_tetel_id & " LIMIT 1 FOR UPDATE")
        If dt1.Rows.Count <> 1 Then Return -1
        Dim nKeszlet As Decimal = dt1.Rows(0).Item("Mennyiség")

        ' The stock already holds this receipt, so subtracting it gives the quantity before the
        ' receipt. For example, stock 15 after receiving 5 means 10 before.
        Dim nElottiKeszlet As Decimal = nKeszlet - nMennyiseg

        '[Mennyiség]-nek 0 nem lehet, vagy ellenőrizni kell a mentéskor:
        If nElottiKeszlet < 0 OrElse nKeszlet <= 0 Then Return -1

        ' The timestamp is formatted once so the string comparisons below order entries by (Dátum,
        ' line id), with the line id breaking ties on equal dates.
        Dim cMutatoDatum As String = SQL.SqlDatum(dMutatoDatum, False, True)

        'Benne vagyunk a tranzakcióban, és lefoglaltuk a raktárkészletet, így bele se szólhat senki, amíg nem végeztünk.

        'Kell-e létezőket módosítgatni: van-e későbbi létező?
        Dim dt2 As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT [id] FROM pt_raktar_tetel_atlagar WHERE [pt_t_tetel_id]=" & nPt_t_tetel_id & " AND [pt_t_raktarak_id]=" & nPt_t_raktarak_id & " AND ([Dátum]>'" & cMutatoDatum & "' OR ([Dátum]='" & cMutatoDatum & "' AND [pt_raktar_mozgas_tetel_id]>" & nPt_raktar_mozgas_tetel_id & ")) LIMIT 1")
        If dt2.Rows.Count > 0 Then Return -1 'Hiba: van későbbi átlagár bejegyzés.

        'Előzőt kell keresni:
        Dim dt3 As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT [Csúsztatott nettó beszerzési átlagár KV] FROM pt_raktar_tetel_atlagar WHERE [pt_t_tetel_id]=" & nPt_t_tetel_id & " AND [pt_t_raktarak_id]=" & nPt_t_raktarak_id & " AND ([Dátum]<'" & cMutatoDatum & "' OR ([Dátum]='" & cMutatoDatum & "' AND [pt_raktar_mozgas_tetel_id]<" & nPt_raktar_mozgas_tetel_id & ")) ORDER BY [Dátum] DESC,[pt_raktar_mozgas_tetel_id] DESC,[id] DESC LIMIT 1")

        ' Entries are only ever appended at the end of that order. Recomputing an earlier point
        ' would leave every later average stale, which is why a later entry makes the function
        ' return -1.
        Dim nUjCsusztatottAtlagar As Decimal

        Dim nElottiAtlagar As Decimal

        ' With zero prior stock the previous average does not matter, and the new average is
        ' simply the receipt price.
        If nElottiKeszlet = 0 Then
            nUjCsusztatottAtlagar = nBeveteliNettoEgysegarKV
        Else
            ' Any non-zero prior stock needs a previous entry. The DESC ordering on date, line id
            ' and row id picks the latest entry before this line.
            If dt3.Rows.Count <> 1 Then Return -1
            nElottiAtlagar = dt3.Rows(0).Item("Csúsztatott nettó beszerzési átlagár KV")
            Dim nElottiErtek As Decimal = nElottiKeszlet * nElottiAtlagar
            Dim nUjErtek As Decimal = nMennyiseg * nBeveteliNettoEgysegarKV
            ' Weighted by quantity. For example, 10 held at 100 plus 5 received at 130 gives (1000
            ' + 650) / 15 = 110.
            nUjCsusztatottAtlagar = (nElottiErtek + nUjErtek) / nKeszlet
        End If

        ' Rounds to 8 decimals, with halves going away from zero.
        nUjCsusztatottAtlagar = Math.Round(nUjCsusztatottAtlagar, 8, MidpointRounding.AwayFromZero)

        ' Deleting first means running again for the same line and warehouse replaces its entry
        ' instead of adding a duplicate.
        SQL.Add2Transaction("DELETE FROM pt_raktar_tetel_atlagar WHERE [pt_raktar_mozgas_tetel_id]=" & nPt_raktar_mozgas_tetel_id & " AND [pt_t_raktarak_id]=" & nPt_t_raktarak_id, -1, -1, False, "id")

        SQL.Add2Transaction("INSERT INTO pt_raktar_tetel_atlagar SET [Dátum]='" & cMutatoDatum & "',[pt_raktar_mozgas_tetel_id]=" & nPt_raktar_mozgas_tetel_id & ",[pt_t_tetel_id]=" & nPt_t_tetel_id & ",[pt_t_raktarak_id]=" & nPt_t_raktarak_id & ",[Csúsztatott nettó beszerzési átlagár KV]=" & SqlSzam(nUjCsusztatottAtlagar, False) & ",[Pénznem KV]='" & SqlT(cMutatoPenznem, -1, -1) & "'", -1, -1, False, "id")

        Return nUjCsusztatottAtlagar

    End Function

    ''' <summary>
    ''' For an issue to another warehouse, records the source warehouse's current average unchanged
    ''' as a new entry at the head's timestamp, and returns it or -1. It needs an open transaction.
    ''' No quantity check is made.
    ''' </summary>
    Public Function CsusztatottNettoBeszerzesiAtlagarRaktarkoziKiadasRogzitese(ByVal nPt_raktar_mozgas_tetel_id As Integer, ByVal nPt_t_raktarak_id_forras As Integer) As Decimal
        'Kiadás-bevételezés esetén nincs tranzakció indítás, ahhoz, hogy így működjön, hívás előtt kell indítani.

        If Not SQL.lTransactionActive Then Return -1

        If nPt_raktar_mozgas_tetel_id <= 0 OrElse nPt_t_raktarak_id_forras <= 0 Then Return -1

        Dim dt As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT pt_raktar_mozgas_tetel.[pt_t_tetel_id],pt_raktar_mozgas_fej.[Rögzítés időpontja],pt_raktar_mozgas_fej.[Pénznem KV] FROM pt_raktar_mozgas_tetel JOIN pt_raktar_mozgas_fej ON pt_raktar_mozgas_fej.[id]=pt_raktar_mozgas_tetel.[pt_raktar_mozgas_fej_id] WHERE pt_raktar_mozgas_tetel.[id]=" & nPt_raktar_mozgas_tetel_id & " LIMIT 1")

        If dt.Rows.Count <> 1 Then Return -1

        Dim nPt_t_tetel_id As Integer = dt.Rows(0).Item("pt_t_tetel_id")

        Dim dMutatoDatum As DateTime = dt.Rows(0).Item("Rögzítés időpontja")
        Dim cMutatoPenznem As String = Strim(dt.Rows(0).Item("Pénznem KV"), "", False)
        If cMutatoPenznem = "" Then Return -1

        ' No date filter is applied, so the chosen average is the latest one for the item in the
        ' source warehouse, whatever the movement's own timestamp.
        Dim dt3 As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT [Csúsztatott nettó beszerzési átlagár KV] FROM pt_raktar_tetel_atlagar WHERE [pt_t_tetel_id]=" & nPt_t_tetel_id & " AND [pt_t_raktarak_id]=" & nPt_t_raktarak_id_forras & " ORDER BY [Dátum] DESC,[pt_raktar_mozgas_tetel_id] DESC,[id] DESC LIMIT 1")

        ' A source warehouse with no average entry for the item returns -1 and queues nothing.
        If dt3.Rows.Count <> 1 Then Return -1

        Dim nElottiAtlagar As Decimal = dt3.Rows(0).Item("Csúsztatott nettó beszerzési átlagár KV")

        Dim cMutatoDatum As String = SQL.SqlDatum(dMutatoDatum, False, True)

        ' Same delete-then-insert pair as the receipt function, so repeating the call for one line
        ' keeps a single entry.
        SQL.Add2Transaction("DELETE FROM pt_raktar_tetel_atlagar WHERE [pt_raktar_mozgas_tetel_id]=" & nPt_raktar_mozgas_tetel_id & " AND [pt_t_raktarak_id]=" & nPt_t_raktarak_id_forras, -1, -1, False, "id")

        SQL.Add2Transaction("INSERT INTO pt_raktar_tetel_atlagar SET [Dátum]='" & cMutatoDatum & "',[pt_raktar_mozgas_tetel_id]=" & nPt_raktar_mozgas_tetel_id & ",[pt_t_tetel_id]=" & nPt_t_tetel_id & ",[pt_t_raktarak_id]=" & nPt_t_raktarak_id_forras & ",[Csúsztatott nettó beszerzési átlagár KV]=" & SqlSzam(nElottiAtlagar, False) & ",[Pénznem KV]='" & SqlT(cMutatoPenznem, -1, -1) & "'", -1, -1, False, "id")

        Return nElottiAtlagar

    End Function

#End Region

End Module
