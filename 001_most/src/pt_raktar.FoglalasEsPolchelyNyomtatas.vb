' Creates and removes stock reservations for document items, and prints a warehouse movement as a
' list ordered by shelf. UjBizonylat2Foglalas reads a document's non-service items and reserves
' free stock warehouse by warehouse inside one transaction. It can also queue the quantity it
' could not reserve for outgoing ordering. The two Torolt routines delete both kinds of record,
' for one item or for each item of a document, and all three do nothing unless module 40 is
' present. The print routine groups a movement's items by shelf and passes the query to Sql2Print,
' with header fields taken from the movement's first row.
Imports System.Data.SqlClient
Imports Devart.Data.PostgreSql
Imports System.Data.DataRowExtensions


Partial Module pt_raktar


    ''' <summary>
    ''' az új bizonylatok alapján egymásután készítek kifoglalást, ami a bizonylat soronként automatikusan elkészül.
    ''' Ezt a függvényt külső függvények is hívogathatják olyan esetekben, amikor készlethiány van és automatikusan 
    ''' kifoglalási bejegyzés készül a bizonylathoz.
    ''' a függvény vállalkozóis bizonylatot nem foglal.
    ''' </summary>
    ''' <param name="nPt_m_bizonylat_fej_id">A készletet igénylő bizonylat fej id-ja</param>
    ''' <param name="lKeszletenNemElerhetoketTegyeKimenoRendelesbe">Ha nincs készlet, akkor a függvény a hiányzó mennyiséget beteszi kimenő rendelés feladására alkalmas normál bizonylatba</param>
    ''' <param name="nPt_m_bizonylat_tetel_id">Ha 0 akkor az egész bizonylat, ha bármilyen más akkor csak az "egy" tételre készül a kifoglalás.</param>
    Public Sub UjBizonylat2Foglalas(ByVal nPt_m_bizonylat_fej_id As Integer, lKeszletenNemElerhetoketTegyeKimenoRendelesbe As Boolean, Optional nPt_m_bizonylat_tetel_id As Integer = 0)
        If Not VanIlyenModul(40, False) Then Exit Sub
        ' Skips all work when automatic reservation is switched off, unless automatic ordering is
        ' switched on, because the loop below also writes order records.
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_Foglalas_NeLegyenAutomataFoglalas", "")) And Not BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_Foglalas_AutomataKirendeles", 0)) Then Exit Sub
        Dim dtTetelek As DataTable, dtRaktarak As DataTable, nAutomatikusKeszletFoglalasHosszaNapokban As Integer
        ' The reservation expiry is this many days from now; a stored 0 falls back to 60 days on
        ' the next line.
        nAutomatikusKeszletFoglalasHosszaNapokban = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud_AutomataKeszletFoglalasHosszaNapokban", 60)
        If nAutomatikusKeszletFoglalasHosszaNapokban = 0 Then nAutomatikusKeszletFoglalasHosszaNapokban = 60
        ' The warehouse filter starts from id -1, and when the default-warehouse setting is on,
        ' each active warehouse enabled for automatic reservation is ORed in; warehouses 3 and 5
        ' give "([pt_t_raktarak_id]=-1 OR [pt_t_raktarak_id]=3 OR [pt_t_raktarak_id]=5 ) ".
        Dim cSelectRaktarWhere = "([pt_t_raktarak_id]=-1 "
        ' When exactly one warehouse qualifies, the stock query is limited to one row; otherwise
        ' 99999 sets no practical limit.
        Dim nMaxRaktarHanyRaktarbol As Integer = 99999
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_Foglalas_CsakAzAlapertelmezettRaktarban", "")) Then
            Dim dtRaktarak2 As DataTable = Nothing
            dtRaktarak2 = SQL.Sql2DataTableTranzakcioban("SELECT [id] FROM pt_t_raktarak WHERE [Automata foglalás engedélyezve]=TRUE AND [Aktív]=TRUE ")
            If dtRaktarak2.Rows.Count = 1 Then nMaxRaktarHanyRaktarbol = 1
            For i = 0 To dtRaktarak2.Rows.Count - 1
                cSelectRaktarWhere &= "OR "
                cSelectRaktarWhere += "[pt_t_raktarak_id]=" & dtRaktarak2.Rows(i)("id") & " "
            Next
        End If
        cSelectRaktarWhere &= ") "
        ' Only non-service items are read, in document order; a nonzero item id narrows the read
        ' to that single item of the document.
        dtTetelek = SQL.Sql2DataTableTranzakcioban("SELECT [Bizonylat sorszám],[pt_x_bizonylattipus_id],[pt_t_tetel_id],[Nem átadott mennyiség],[pt_t_ugyfel_id],[Tétel nettó egységár],[Pénznem],[id] FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " " & IIf(nPt_m_bizonylat_tetel_id = 0, "", "AND [id]=" & nPt_m_bizonylat_tetel_id & " ") & "AND [Szolgáltatás]=FALSE " & "ORDER BY [Sorrend]")
        Dim lTransactionSsm = False
        ' A transaction is opened only when none is running and there are items to process.
        ' lTransactionSsm records that this call owns it, so only this call closes it; if the
        ' caller already has a transaction open, it simply collects the inserts.
        If Not SQL.lTransactionActive And dtTetelek.Rows.Count > 0 Then SQL.BeginTransaction("Automata készlet foglalás és/vagy kirendelés.", IsolationLevel.ReadCommitted, Nothing) : lTransactionSsm = True
        For i = 0 To dtTetelek.Rows.Count - 1
            'vállalkozóis bizonylatot nem foglalok, de végig kell futtatnom a ciklust, mert SQL.BeginTransaction futott... és a pozícióban kell maradnom
            If dtTetelek.Rows(0)("pt_x_bizonylattipus_id") <> Biztip.BejovoRendeles Then Continue For
            ' Warehouses with free stock of the item are taken in automatic reservation order,
            ' then by quantity, so earlier warehouses are drained first.
            dtRaktarak = SQL.Sql2DataTableTranzakcioban("SELECT [Szabad mennyiség],[pt_t_raktarak_id] FROM pt_v_raktar_keszlet WHERE [pt_t_tetel_id]=" & dtTetelek.Rows(i)("pt_t_tetel_id") & " " & IIf(cSelectRaktarWhere <> "", "AND " & cSelectRaktarWhere, "") & "AND [Szabad mennyiség]>0 " & "ORDER BY [Automata foglalás sorrend],[Mennyiség] " & "LIMIT " & nMaxRaktarHanyRaktarbol)

            Dim nSzabadKeszlet As Single = 0
            Dim nLefoglalhatoMennyiseg As Single = 0
            Dim nLefoglaltMennyiseg As Single = 0
            ' The quantity still to reserve starts at the undelivered amount and shrinks per
            ' warehouse; for example, 10 needed with 4 and 8 free reserves 4, then 6, reaching 0
            ' and leaving the loop.
            Dim nVisszajovoMenny As Double = dtTetelek.Rows(i)("Nem átadott mennyiség")
            For j = 0 To dtRaktarak.Rows.Count - 1
                ' Negative free stock is clamped to zero, so it never produces a reservation.
                nSzabadKeszlet = Math.Max(dtRaktarak.Rows(j)("Szabad mennyiség"), 0)
                nLefoglalhatoMennyiseg = Math.Min(nSzabadKeszlet, nVisszajovoMenny)
                If nLefoglalhatoMennyiseg > 0 Then
                    ' Each reservation row links back to the document item, the customer and the
                    ' quoted price, and expires after the configured number of days.
                    SQL.Add2Transaction("INSERT INTO pt_gy_keszlet_foglalas " &
                                        "SET [Kelt]=NOW()," &
                                        "[pt_t_felhasznalo_id]=" & drPt_v_t_felhasznalo_akt("id") & "," &
                                        "[pt_t_tetel_id]=" & dtTetelek.Rows(i)("pt_t_tetel_id") & "," &
                                        "[pt_t_raktarak_id]=" & dtRaktarak.Rows(j)("pt_t_raktarak_id") & "," &
                                        "[Lefoglalt mennyiség]=" & SqlSzam(nLefoglalhatoMennyiseg, False) & "," &
                                        "[pt_t_ugyfel_id]=" & dtTetelek.Rows(i)("pt_t_ugyfel_id") & "," &
                                        "[pt_m_bizonylat_tetel_id]=" & dtTetelek.Rows(i)("id") & "," &
                                        "[Lefoglalva eddig]='" & SQL.SqlDatum(Now.AddDays(nAutomatikusKeszletFoglalasHosszaNapokban), False, False) & "'," &
                                        "[Kiajánlott nettó ár]=" & SqlSzam(dtTetelek.Rows(i)("Tétel nettó egységár"), False) & "," &
                                        "[Kiajánlott nettó ár pénznem]='" & SqlT(dtTetelek.Rows(i)("Pénznem"), -1, -1) & "'," &
                                        "[Megjegyzés]='Automata foglalás bizonylat alapján: " & SqlT(dtTetelek.Rows(i)("Bizonylat sorszám"), -1, -1) & "'", -1, -1, False, "id")
                    ' Runs once per inserted reservation, so an item reserved from two warehouses
                    ' triggers two web updates.
                    TetelMennyisegBeallitasWeben({CInt(dtTetelek.Rows(i)("pt_t_tetel_id"))}, False) ' mivel foglaltunk, ezért frissítünk a weben is
                    nVisszajovoMenny -= nLefoglalhatoMennyiseg
                End If
                If nVisszajovoMenny <= 0 Then Exit For
            Next

            'megnézzük, hogy kell-e fizikai hiány és ha igen, akkor annak bejegyzése
            If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_Foglalas_AutomataKirendeles", 0)) Then
                ' Whatever could not be reserved goes into the order queue, but only when the
                ' caller asked for it and automatic ordering is enabled; a fully reserved item
                ' adds nothing.
                If lKeszletenNemElerhetoketTegyeKimenoRendelesbe And nVisszajovoMenny > 0 Then
                    SQL.Add2Transaction("INSERT INTO pt_r_rendelesre_feladott_tetelek " &
                                        "SET [Kelt]=NOW()," &
                                        "[pt_t_felhasznalo_id]=" & drPt_v_t_felhasznalo_akt("id") & "," &
                                        "[pt_t_tetel_id]=" & dtTetelek.Rows(i)("pt_t_tetel_id") & "," &
                                        "[pt_t_ugyfel_id]=" & dtTetelek.Rows(i)("pt_t_ugyfel_id") & "," &
                                        "[Mennyiség]=" & SqlSzam(nVisszajovoMenny, False) & "," &
                                        "[Kiajánlott nettó ár]=" & SqlSzam(dtTetelek.Rows(i)("Tétel nettó egységár"), False) & "," &
                                        "[Megjegyzés]='Automata kirendelés bizonylat alapján'," &
                                        "[pt_m_bizonylat_tetel_id]=" & dtTetelek.Rows(i)("id") & "," &
                                        "[Kiajánlott nettó ár pénznem]='" & SqlT(dtTetelek.Rows(i)("Pénznem"), -1, -1) & "'", -1, -1, False, "id")
                End If
            End If
        Next
        ' Closes only the transaction this call opened, after all items' inserts were queued.
        If lTransactionSsm Then SQL.EndTransaction()
    End Sub

    ''' <summary>
    ''' Egy tétel sor törlését végzi
    ''' </summary>
    ''' <param name="nPt_m_bizonylat_tetel_id"></param>
    Public Sub ToroltBizonylattetel2Foglalas(ByVal nPt_m_bizonylat_tetel_id As Integer)
        If Not VanIlyenModul(40, False) Then Exit Sub
        ' Removing an item clears both its reservations and its queued order lines, the two record
        ' kinds UjBizonylat2Foglalas creates per item; both deletes go through Add2Transaction
        ' like those inserts.
        SQL.Add2Transaction("DELETE FROM pt_gy_keszlet_foglalas WHERE [pt_m_bizonylat_tetel_id]=" & nPt_m_bizonylat_tetel_id, -1, -1, False, "id")
        SQL.Add2Transaction("DELETE FROM pt_r_rendelesre_feladott_tetelek WHERE [pt_m_bizonylat_tetel_id]=" & nPt_m_bizonylat_tetel_id, -1, -1, False, "id")
    End Sub

    ''' <summary>
    ''' A bizonylathoz tartozó összes bizonylattétel lefoglalását/kirendelését megszüntetjük
    ''' </summary>
    ''' <param name="nPt_m_bizonylat_tetel_fej_id">A törlendő bizonylat id-ja</param>
    Public Sub ToroltBizonylat2Foglalas(ByVal nPt_m_bizonylat_tetel_fej_id As Integer)
        If Not VanIlyenModul(40, False) Then Exit Sub
        ' Item ids are read with Sql2DataTable rather than the transaction helper, and each one is
        ' removed through ToroltBizonylattetel2Foglalas, so the module check repeats per item.
        Dim dtBizontetelek As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_m_bizonylat_tetel WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_tetel_fej_id, False, Nothing)
        For i = 0 To dtBizontetelek.Rows.Count - 1
            ToroltBizonylattetel2Foglalas(dtBizontetelek.Rows(i)("id"))
        Next
    End Sub

    ''' <summary>
    ''' Returns the id of one warehouse flagged as default (one row if several are flagged), or 0
    ''' when none is.
    ''' </summary>
    Public Function AlapertelmezettRaktarId() As Integer
        Dim dtSsm As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_t_raktarak WHERE [Alapértelmezett]=TRUE LIMIT 1", False, Nothing)
        If dtSsm.Rows.Count = 1 Then
            Return dtSsm.Rows(0)("id")
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Polchely szerinti kivételi listát/leszedési listát/átadási listát készít a függvény.
    ''' </summary>
    ''' <param name="nPt_raktar_mozgas_fej_id"></param>
    Public Sub PolchelySzerintiRaktarBizonylatNyomtatasa(ByVal nPt_raktar_mozgas_fej_id As Integer)

        ' Header fields are read from the first item row of the view, so the movement must have at
        ' least one item.
        Dim dtKig As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id, False, Nothing)

        Dim str_fent1 As cls_printing.str_CimkeAdattal
        str_fent1.cCimke = "Raktár:"
        str_fent1.cErtek = dtKig.Rows(0)("Alap raktár elnevezése") & vbCrLf & dtKig.Rows(0)("Alap raktár címe")

        Dim str_fent2 As cls_printing.str_CimkeAdattal
        str_fent2.cCimke = "Partner:"
        ' The partner block shows the partner warehouse and its address when it has a name,
        ' otherwise only the partner customer's name.
        If Strim(dtKig.Rows(0)("Partner raktár elnevezése"), "", False) <> "" Then
            str_fent2.cErtek = dtKig.Rows(0)("Partner raktár elnevezése") & vbCrLf & dtKig.Rows(0)("Partner raktár címe")
        Else
            str_fent2.cErtek = dtKig.Rows(0)("Partner ügyfél neve") & vbCrLf & ""
        End If

        Dim str_fent3 As cls_printing.str_CimkeAdattal
        str_fent3.cCimke = "Kelt"
        str_fent3.cErtek = dtKig.Rows(0)("Kelt")

        Dim str_fent4 As cls_printing.str_CimkeAdattal
        str_fent4.cCimke = "Sorszám:"
        str_fent4.cErtek = dtKig.Rows(0)("Bizonylat sorszáma")

        Dim str_fent5 As cls_printing.str_CimkeAdattal
        str_fent5.cCimke = "Külső bizonylat sorszáma:"
        str_fent5.cErtek = dtKig.Rows(0)("Külső bizonylat sorszáma")

        Dim cSor2 = ""
        Dim cNormalFontok As Boolean = False
        Dim cCimkek() As String = Nothing
        Dim cOpcionalisTetelMezok As String = OpcionalisTetelMezok("", "", "", "", True)
        ' Each field in the optional field list ends with a comma, so the list can be spliced
        ' before [Tétel megjegyzés]; these two fields are removed so they neither print nor split
        ' the grouping.
        cOpcionalisTetelMezok = Replace(cOpcionalisTetelMezok, "[Besorolási szám],", "")
        cOpcionalisTetelMezok = Replace(cOpcionalisTetelMezok, "[Keresztreferencia cikkszámok],", "")
        Dim cOpcionalisTetelMezok2 As String = ""
        Dim cOpcionalisTetelMezok2GroupBy As String = ""
        ' Expiry date and LOT columns are added to both the select and the GROUP BY when their
        ' handling is enabled, so the same item on one shelf prints once per expiry date or LOT.
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese", "") Then cOpcionalisTetelMezok2 &= ",[Lejárati dátum] AS [Lej.dátum] " : cOpcionalisTetelMezok2GroupBy &= ",[Lejárati dátum] "
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_LOTkezelese", "") Then cOpcionalisTetelMezok2 &= ",[LOT szám] AS [LOT] " : cOpcionalisTetelMezok2GroupBy &= ",[LOT szám] "
        ' Quantities of identical lines are summed per shelf and the list is ordered by shelf;
        ' direction -1 titles it as a picking list, any other value as a put-away list.
        Sql2Print("SELECT [Polchely],[Tétel megnevezés]" & cOpcionalisTetelMezok2 & ", " & cOpcionalisTetelMezok & "[Tétel megjegyzés],SUM([Mennyiség]) AS [Mennyiség],[Mértékegység] " & cSor2 & " FROM pt_v_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & " GROUP BY [Polchely],[Tétel megnevezés]" & cOpcionalisTetelMezok2GroupBy & ", " & cOpcionalisTetelMezok & "[Tétel megjegyzés],[Mértékegység] " & cSor2 & " ORDER BY [Polchely]", IIf(dtKig.Rows(0)("Irány") = -1, "Leszedési lista", "Felpakolási lista") & "", {str_fent1, str_fent2, str_fent3, str_fent4, str_fent5},
                   Strim(dtKig.Rows(0)("Bizonylat megjegyzés"), "", False), cCimkek, cNormalFontok, Nothing, Nothing, False, Nothing, 0, False, Nothing, "", Nothing, False, dtKig.Rows(0)("Bizonylat sorszáma"))

    End Sub


End Module
