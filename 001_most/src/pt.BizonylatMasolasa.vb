Imports System.Text.Json
Imports Newtonsoft.Json
Imports Devart.Data.PostgreSql
Imports MySql.Data.MySqlClient
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms
Imports System.Net.Http
Imports System.IO.Compression
Imports OnlineSzamla
Imports System.Windows.Forms.DataVisualization.Charting

Partial Module pt
	''' <summary>
	''' A Sorrend value that keeps a row after every item line.
	''' </summary>
	Public Const nSorrendUtolsoLegyen As Integer = 99999

    ' *** Bizonylat sok mindenbol konstruálása ***

    '	Mielott a bizonylathoz szamokat adnank, be kell allitani az atfolyam ertteket a tetelekre, illetve a bizonylathoz. 
    '	Ezeket kulon fuggveny akarom intezni	

    ''' <summary>
    ''' Bizonylat konstruálása, olyan funkciókhoz, amelyek egy felületen történnek<br></br>
    ''' Ilyen például a visszáru kiírás, a forintosítási bizonylat készítése, és a szétbontó bizonylat készítése
    ''' </summary>
    ''' <param name="nPt_m_bizonylat_fej_id_forras">Mely bizonylat tételei legyenek az új tételek alapja</param>
    ''' <param name="nPt_t_bizonylat_tombok_id_cel">A tétel figyelembe veszi a bizonylat típusát, ha más áfa legyen az új bizonylaton, ide kell azt megadni.</param>
    ''' <param name="lOsszekapcsolva">Ha TRUE, akkor lesz "Forrás pt_m_bizonylat_tetel_id" mező szerinti összekapcsolóktábla</param>
    ''' <param name="nPt_t_raktarak_id_levonashoz">Paraméter megadása esetén, nem visszáru bizonylat készül a bizonylat típusa szerint, hanem raktárból bevételező/levonó bizonylat lesz az eredmény</param>
    ''' <param name="cHelyesbitettSzamlaSorszama">Javító számlához a helyesbített számla sorszáma</param>
    ''' <param name="nMennyisegSzorzo">Lehet pl. -1, ha a mennyiség értékét meg kell szorozni -1-el<br></br>Ha 0, akkor a mennyiséget módosítani kell. Ez a változó jelenti az új mennyiséget</param>
    ''' <param name="nArfolyam">Abban az esetben, ha idegen pénznemben forradalmazunk, itt kerül fel az árfolyam értéke, az biztosítva van, hogy a pozitív árfolyam érték megmarad. 
    ''' Az árfolyam a Bizonylat másolása varázslóban módosítható</param>
    ''' <param name="lMennyiseg_KetsorbanPluszMinusz">Bizonylat másolásnál, ha IGAZ, akkor mind a nyers mennyiség, mind a -1-el szorzott mennyiség kap egy-egy sort</param>
    ''' <returns></returns>
    ''' <remarks>Esetünkben a teljesítési dátumnak nincs jelentősége, hiszen egy bizonylat típus ugyan azzal a pénznemmel és árfolyammal dolgozik, így ugyan az a teljesítési dátum is lenne.
    ''' A mi esetünkben a visszáru a bevételezés/kiadás bizonylat nem készül el. Itt tovább csak az a kérdés, hogy az adatbázisra történő beírással feltöltsük. 
    ''' Majd visszatérünk a raktármozgást kérdésére (pt_raktarmozgatas.vb)</remarks>
    Function Bizonylatmasolasa(ByVal nPt_m_bizonylat_fej_id_forras As Integer, _
                               ByVal nPt_t_bizonylat_tombok_id_cel As Integer, _
                               Optional ByVal lOsszekapcsolva As Boolean = False, _
                               Optional ByVal cHelyesbitettSzamlaSorszama As String = "", _
                               Optional ByVal nPt_t_raktarak_id_levonashoz As Integer = 0, _
                               Optional ByVal nMennyisegSzorzo As Integer = 1, _
                               Optional nArfolyam As Single = 1, Optional ByVal lBizzaroSzovegMasolasa As Boolean = True, Optional ByVal lMennyiseg_KetsorbanPluszMinusz As Boolean = False) As Integer
        ' Returns the new header id, or 0 when validation aborts the copy.
        Bizonylatmasolasa = 0
        Dim nId As Integer = 0
        Dim dtForras As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id_forras & " LIMIT 1")
        Dim dtCel As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylat_tombok WHERE [id]=" & nPt_t_bizonylat_tombok_id_cel & " LIMIT 1")
        Dim ds As Date
        Dim cBizonylatPenznem As String
        Dim cKonyvvezetesPenznem As String
        Dim kkerekitve As Double

        ' A rate of zero, a negative rate or a non-finite rate would break the 1/rate conversion
        ' below.
        If nArfolyam <= 0 OrElse Single.IsNaN(nArfolyam) OrElse Single.IsInfinity(nArfolyam) Then
            pt_MsgBox.MsgBox("A bizonylat másolásához pozitív árfolyam szükséges.", MsgBoxStyle.Exclamation, "Bizonylat másolás")
            Exit Function
        End If
        ' Supplier documents keep the source performance date; every other type uses the current
        ' time. This date also drives the bookkeeping rate lookup.
        ds = Now()
        If dtForras.Rows(0)("pt_x_bizonylattipus_id") = Biztip.Szallito Then
            ds = dtForras.Rows(0)("Teljesítés dátuma")
        End If

        cBizonylatPenznem = dtCel.Rows(0)("Pénznem")
        cKonyvvezetesPenznem = drPt_t_cegadatok("Könyvvezetés pénznem")
        kkerekitve = 1
        ' The comparison ignores case. When the target currency is the bookkeeping currency, the
        ' rate is fixed at 1 and no lookup is made.
        If Not String.Equals(cBizonylatPenznem, cKonyvvezetesPenznem, StringComparison.OrdinalIgnoreCase) Then
            kkerekitve = ArfolyamAdatbazisbol(cBizonylatPenznem, ds, cKonyvvezetesPenznem, False, False)
        End If
        ' Validation happens before the transaction opens, so an invalid rate aborts without
        ' writing anything.
        If kkerekitve <= 0 OrElse Double.IsNaN(kkerekitve) OrElse Double.IsInfinity(kkerekitve) Then
            pt_MsgBox.MsgBox("A célbizonylat könyvvezetési árfolyama hiányzik vagy érvénytelen.", MsgBoxStyle.Exclamation, "Bizonylat másolás")
            Exit Function
        End If

        SQL.BeginTransaction("Bizonylat másolás.")
        'Temp tábla a bizonylat forrás fejéből
        SQL.Add2Transaction("DROP TABLE IF EXISTS tmp_fej")
        ' Temp tables are dropped first so that a second copy in the same session does not fail on
        ' existing names.
        SQL.Add2Transaction("DROP TABLE IF EXISTS tmp_tetel")
        SQL.Add2Transaction("SELECT * INTO TEMPORARY tmp_fej FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id_forras)
        Dim nSorszam As String = TmpSorszam()
        ' The copy starts as an unsent, valid, temporary document. NAV submission data and
        ' invalidation links are cleared, and the type is taken from the target block. The same
        ' TmpSorszam value fills both the numeric and the text serial field.
        SQL.Add2Transaction("UPDATE tmp_fej SET " & _
                                                "[NAV Online Számla TransactionID]='-'," & _
                                                "[NAV Online Számla XML válasz beküldésre]=''," & _
                                                "[NAV Online Számla invoiceStatus]='',[NAV Online Számla invoiceStatus utoljára frissítve]=NULL,[NAV Online Számla beküldött XML]=''," & _
                                                "[E-számla]=FALSE," & _
                                                "[Sorszám]=" & nSorszam & "," & _
                                                "[Bizonylat sorszám]='" & nSorszam & "'," & _
                                                "[Helyesbített számla sorszáma]='" & SqlT(cHelyesbitettSzamlaSorszama) & "'," & _
                                                "[Érvénytelenített számla pt_m_bizonylat_fej_id]=0," & _
                                                "[Érvénytelenítés dátuma]=NULL," & _
                                                "[Érvénytelenítette pt_t_felhasznalo_id]=0," & _
                                                "[Érvénytelen]=FALSE," & _
                                                "[Bizonylat utolsó módosítás időpontja]=NULL," & _
                                                "[tmp]=TRUE," & _
                                                "[PTSZ programból átvett bizonylat]=FALSE," & _
                                                "[Kelt]='" & SQL.SqlDatum(Now, False, False) & "'," & _
                                                "[Teljesítés dátuma]='" & SQL.SqlDatum(ds, False, False) & "'," & _
                                                 "[pt_x_bizonylattipus_id]=" & BizonylatTombokId2BizonylattipusId(nPt_t_bizonylat_tombok_id_cel) & "," & _
                                                 "[pt_t_bizonylat_tombok_id]=" & nPt_t_bizonylat_tombok_id_cel _
                                                 & " WHERE 1=1")
        ' When true, the source closing text is kept unchanged. When false, the default text is
        ' used only if exactly one default exists; zero or several defaults give an empty text.
        If lBizzaroSzovegMasolasa Then

        Else
            'Az alapértelmezett bizonylatzáró szöveg beírása.
            Dim dt As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT [Szöveg] FROM pt_t_bizonylatzaroszovegek WHERE [pt_x_bizonylattipus_id]=" & dtCel.Rows(0)("pt_x_bizonylattipus_id") & " " &
                                                     "AND [Alapértelmezett]=TRUE")
            If dt.Rows.Count = 1 Then
                SQL.Add2Transaction("UPDATE tmp_fej SET [Bizonylatzáró szöveg]='" & SqlT(dt.Rows(0)("Szöveg")) & "',[Bizonylatzáró szöveg szöveg]='" & SqlT(dt.Rows(0)("Szöveg")) & "' WHERE 1=1")
            Else
                SQL.Add2Transaction("UPDATE tmp_fej SET [Bizonylatzáró szöveg]='',[Bizonylatzáró szöveg szöveg]='' WHERE 1=1")
            End If
        End If
        'Kérem a tempba másolt tételeket
        SQL.Add2Transaction("SELECT * " & IIf(lOsszekapcsolva, ",[id] AS [Forrás id]", "") & " " & _
                            "INTO TEMPORARY tmp_tetel " & _
                            "FROM pt_m_bizonylat_tetel " & _
                            "WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id_forras & " " & _
                            "ORDER BY pt_m_bizonylat_tetel.[Sorrend] ")
        'Mivel a végösszeg sor is a tételek közé tartozik ezért ha léteik kapcsolható kedvezmények, akkor kell takarítani.
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_DRS_bekapcsolva") Then
            ' The row at the reserved last position is removed so it is not copied as an ordinary
            ' item line.
            SQL.Add2Transaction("DELETE FROM tmp_tetel WHERE [Sorrend]=" & nSorrendUtolsoLegyen)
        End If
        If lOsszekapcsolva Then
            ' The new lines point back to their source lines through this field. The serial-number
            ' copy below joins on it.
            SQL.Add2Transaction("UPDATE tmp_tetel SET [Forrás pt_m_bizonylat_tetel_id]=[Forrás id] WHERE 1=1")
            SQL.Add2Transaction("ALTER TABLE tmp_tetel DROP COLUMN [Forrás id]")
        End If
        If Strim(cHelyesbitettSzamlaSorszama) <> "" Then
            ' This runs after the link step, so for a corrective invoice the source link is always
            ' 0. The serial-number copy below then finds no new line for these items. The NAV line
            ' reference keeps the original Sorrend.
            SQL.Add2Transaction("UPDATE tmp_tetel SET [NAV Online Számla lineModificationReference]=[Sorrend], [Forrás pt_m_bizonylat_tetel_id]=0 WHERE 1=1")
        End If
        ' The original order is kept, because Sorrend may be renumbered on the new document.
        SQL.Add2Transaction("UPDATE tmp_tetel SET [Sorrend forrás]=[Sorrend] WHERE 1=1")
        'Elkészítem az új bizonylat létrehozását.
        SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_fej (" & Mezonevek("pt_m_bizonylat_fej") & ") SELECT " & Mezonevek("pt_m_bizonylat_fej") & " FROM tmp_fej", nId)
        'Megnézem, hogy van-e az eredeti bizonylatnak egyedi, szállítási címe
        Dim nIdSzallitasiCim As Integer = 0
        ' The copied address still belongs to the source header until it is re-pointed to nId.
        SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_fej_szallitasicim (" & Mezonevek("pt_m_bizonylat_fej_szallitasicim") & ") SELECT " & Mezonevek("pt_m_bizonylat_fej_szallitasicim") & " FROM pt_m_bizonylat_fej_szallitasicim WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id_forras, nIdSzallitasiCim)
        If nIdSzallitasiCim > 0 Then
            SQL.Add2Transaction("UPDATE pt_m_bizonylat_fej_szallitasicim SET [pt_m_bizonylat_fej_id]=" & nId & " WHERE [id]=" & nIdSzallitasiCim)
        End If
        'Megnézem, hogy van-e az eredeti bizonylatnak egyedi, fizetési címe
        Dim nIdSzamlafizetesiCim As Integer = 0
        ' The copied payer address still belongs to the source header until it is re-pointed to
        ' nId, just like the shipping address.
        SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_fej_szamlafizeto (" & Mezonevek("pt_m_bizonylat_fej_szamlafizeto") & ") SELECT " & Mezonevek("pt_m_bizonylat_fej_szamlafizeto") & " FROM pt_m_bizonylat_fej_szamlafizeto WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id_forras, nIdSzamlafizetesiCim)
        If nIdSzamlafizetesiCim > 0 Then
            SQL.Add2Transaction("UPDATE pt_m_bizonylat_fej_szamlafizeto SET [pt_m_bizonylat_fej_id]=" & nId & " WHERE [id]=" & nIdSzamlafizetesiCim)
        End If

        'Árfolyam számítás
        If nArfolyam <> 1 Then
            'Elmentem az árfolyamos bizonylat devizanemét
            Dim dtPenznem As DataTable = SQL.Sql2DataTable("SELECT [Pénznem] FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id_forras)
            Dim lOszip As Boolean = False

            'Az árfolyamot meg kell fordítani
            Dim nForditottArfolyam As Double = 1 / nArfolyam

            ' Header totals are scaled on the already-inserted row, while item lines are still
            ' scaled in tmp_tetel before they are inserted. Dividing by nArfolyam is safe only
            ' because of the check at the top: 40000 at a rate of 400 becomes 100.
            SQL.Add2Transaction("UPDATE pt_m_bizonylat_fej SET [Bizonylat nettó érték]=[Bizonylat nettó érték]*" & SqlSzam(nForditottArfolyam) & ",[Bizonylat ÁFA érték]=[Bizonylat ÁFA érték]*" & SqlSzam(nForditottArfolyam) & ",[Bizonylat bruttó érték]=[Bizonylat bruttó érték]*" & SqlSzam(nForditottArfolyam) & " WHERE [id]=" & nId & " LIMIT 1")
            ' All right-hand sides of one UPDATE read the row's old values, so the totals multiply
            ' the unconverted unit price by the rate exactly once. Splitting this into separate
            ' statements would convert the totals twice. For example, unit net 4000 × quantity 3 ×
            ' rate 1/400 gives unit 10 and net total 30.
            SQL.Add2Transaction("UPDATE tmp_tetel SET [Tétel nettó egységár]=[Tétel nettó egységár]*" & SqlSzam(nForditottArfolyam) & ",[Tétel bruttó egységár]=[Tétel bruttó egységár]*" & SqlSzam(nForditottArfolyam) & ",[Tétel nettó érték]=[Tétel nettó egységár]*[Mennyiség]*" & SqlSzam(nForditottArfolyam) & ",[Tétel ÁFA érték]=([Tétel bruttó egységár]-[Tétel nettó egységár])*[Mennyiség]*" & SqlSzam(nForditottArfolyam) & ",[Tétel bruttó érték]=[Tétel bruttó egységár]*[Mennyiség]*" & SqlSzam(nForditottArfolyam) & " WHERE 1=1")
        End If

        'Start: Ha idegen valutával számlázik az ügyfél akkor kellen az árfolyam és máris kalkulálja az HUF árfolyamot
        SQL.Add2Transaction("UPDATE pt_m_bizonylat_fej SET [Árfolyam]=" & SqlSzam(kkerekitve) & " WHERE [id]=" & nId & " LIMIT 1")


        Dim nArfolyamHUF As Single = 1
        ' The HUF rate is looked up for the current time, independent of the bookkeeping rate
        ' above.
        If dtCel.Rows(0)("Pénznem") <> "HUF" Then
            nArfolyamHUF = ArfolyamAdatbazisbol(dtCel.Rows(0)("Pénznem"), Now(), "HUF", False, False)
        End If

        ' The currency is switched to the target block's currency only after any amount
        ' conversion.
        SQL.Add2Transaction("UPDATE pt_m_bizonylat_fej SET [Érvénytelen]=FALSE,[Árfolyam HUF]=" & SqlSzam(nArfolyamHUF) & ",[Pénznem]='" & SqlT(dtCel.Rows(0)("Pénznem")) & "' " &
                            "WHERE [id]=" & nId & " " &
                            "LIMIT 1")
        'End: Ha idegen valutával számlázik az ügyfél akkor kellen az árfolyam és máris kalkulálja az HUF árfolyamot

        SQL.Add2Transaction("UPDATE tmp_tetel SET [pt_m_bizonylat_fej_id]=" & nId & " WHERE 1=1")
        ' Only -1 is acted on here. Any other multiplier leaves quantities as copied, and only
        ' then is the warehouse id overwritten, with 0 when no warehouse is given.
        If nMennyisegSzorzo = -1 Then
            SQL.Add2Transaction("UPDATE tmp_tetel SET [Mennyiség]=[Mennyiség]*-1,[Tétel nettó érték]=[Tétel nettó érték]*-1,[Tétel ÁFA érték]=[Tétel ÁFA érték]*-1,[Tétel bruttó érték]=[Tétel bruttó érték]*-1 WHERE 1=1")
        Else
            SQL.Add2Transaction("UPDATE tmp_tetel SET [Forrás pt_t_raktarak_id]=" & nPt_t_raktarak_id_levonashoz & " WHERE 1=1")
        End If
        SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_tetel (" & Mezonevek("pt_m_bizonylat_tetel") & ") SELECT " & Mezonevek("pt_m_bizonylat_tetel") & " FROM tmp_tetel")
        ' The second insert reuses tmp_tetel after flipping its sign, so each source line yields a
        ' pair. Quantity 5 becomes 5 and -5, and with a multiplier of -1 it becomes -5 and 5.
        If lMennyiseg_KetsorbanPluszMinusz Then
            SQL.Add2Transaction("UPDATE tmp_tetel SET [Mennyiség]=[Mennyiség]*-1,[Tétel nettó érték]=[Tétel nettó érték]*-1,[Tétel ÁFA érték]=[Tétel ÁFA érték]*-1,[Tétel bruttó érték]=[Tétel bruttó érték]*-1 WHERE 1=1")
            SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_tetel (" & Mezonevek("pt_m_bizonylat_tetel") & ") SELECT " & Mezonevek("pt_m_bizonylat_tetel") & " FROM tmp_tetel")
        End If
        ' Serial-number and lot updates below run as separate statements after this commit, so a
        ' failure there leaves the copied document in place.
        SQL.EndTransaction()

        'Beállítom az új számlán a Gyári számokat
        'Forrási bizonylat gyári számának másolása új tételhez
        Dim dtForrasTetelGyariszam As DataTable = SQL.Sql2DataTable("SELECT " & _
                                                                    "pt_m_bizonylat_tetel_regi.[Gyári szám használata]," & _
                                                                    "pt_m_bizonylat_tetel_regi.[id] AS [pt_m_bizonylat_tetel_regi_id]," & _
                                                                    "pt_m_bizonylat_tetel_gyariszam.[Gyári szám]," & _
                                                                    "pt_m_bizonylat_tetel_uj.[id] AS [pt_m_bizonylat_tetel_uj_id] " & _
                                                                    "FROM pt_v_m_bizonylat_tetel AS " & _
                                                                    "pt_m_bizonylat_tetel_regi " & _
                                                                    "LEFT JOIN pt_m_bizonylat_tetel_gyariszam ON pt_m_bizonylat_tetel_gyariszam.[pt_m_bizonylat_tetel_id]=pt_m_bizonylat_tetel_regi.[id] " & _
                                                                    "LEFT JOIN pt_m_bizonylat_tetel AS pt_m_bizonylat_tetel_uj ON pt_m_bizonylat_tetel_uj.[Forrás pt_m_bizonylat_tetel_id]=pt_m_bizonylat_tetel_regi.[id] " & _
                                                                    "WHERE pt_m_bizonylat_tetel_regi.[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id_forras & " AND " & _
                                                                    "[Gyári szám használata]=true " & _
                                                                    "ORDER BY [pt_m_bizonylat_tetel_regi_id]")
        ' Rows whose source line has no linked new line are skipped. When a source line produced
        ' two new lines, the join returns both, and the serial number is copied to each.
        For n As Integer = 0 To dtForrasTetelGyariszam.Rows.Count - 1
            If IsDBNull(dtForrasTetelGyariszam.Rows(n)("pt_m_bizonylat_tetel_uj_id")) Then
            Else
                SQL.Sql2Execute("INSERT INTO pt_m_bizonylat_tetel_gyariszam SET [pt_m_bizonylat_tetel_id]=" & dtForrasTetelGyariszam.Rows(n)("pt_m_bizonylat_tetel_uj_id") & "," & "[Gyári szám]='" & SqlT(dtForrasTetelGyariszam.Rows(n)("Gyári szám")) & "'")
            End If
        Next

        'LOT szám és Lejárati kezelése
        'LDK (lejárati dátum kezelése) - LOT azonosító
        If nPt_t_raktarak_id_levonashoz > 0 And (EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese") Or EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_LOTkezelese")) Then
            Dim dtTetellista As DataTable = SQL.Sql2DataTable("SELECT * FROM " & _
                                                              " pt_v_m_bizonylat_tetel " & _
                                                              "WHERE [pt_m_bizonylat_fej_id]=" & nId & " AND " & _
                                                              "([Lejárati dátum kezelése]=TRUE OR [LOT kezelése]=TRUE) " & _
                                                              "ORDER BY [id]")
            For n As Integer = 0 To dtTetellista.Rows.Count - 1
                ' Stock is ordered by expiry date and then lot number, so the lot that expires
                ' first is offered.
                Dim dtLotSzamKeszlet As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_raktar_keszlet_lejaratidatum " & _
                                                                           "WHERE [pt_t_raktarak_id]=" & nPt_t_raktarak_id_levonashoz & " AND " & _
                                                                           "[pt_t_tetel_id]=" & dtTetellista.Rows(n)("pt_t_tetel_id") & " " & _
                                                                           "ORDER BY [Lejárati dátum],[LOT szám] " & _
                                                                           "LIMIT 1")
                If dtLotSzamKeszlet.Rows.Count = 1 Then
                    ' A lot is assigned only if the single earliest-expiring lot covers the whole
                    ' line quantity. Otherwise the line is left without lot and expiry, and it is
                    ' never split across lots.
                    If dtLotSzamKeszlet.Rows(0)("Mennyiség") >= dtTetellista.Rows(n)("Mennyiség") Then
                        SQL.Sql2Execute("UPDATE pt_m_bizonylat_tetel SET [Lejárati dátum]='" & SQL.SqlDatum(dtLotSzamKeszlet.Rows(0)("Lejárati dátum"), True) & "'," & _
                                                                         "[LOT szám]='" & SqlT(dtLotSzamKeszlet.Rows(0)("LOT szám")) & "' WHERE [id]=" & dtTetellista.Rows(n)("id"))
                    End If
                End If
            Next
        End If

        ' The discount and payment updates run in a second transaction.
        SQL.BeginTransaction("Kedvezmény és fizetési határidő...")
        Dim dt2 As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT [pt_t_ugyfel_id] FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id_forras & " LIMIT 1")
        Dim dt3 As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_ugyfel WHERE [id]=" & Sval(dt2.Rows(0)("pt_t_ugyfel_id")) & " LIMIT 1")
        If dt2.Rows.Count = 1 Then
            If dt3.Rows.Count = 1 Then
                ' The customer discount is added as one closing row only when the customer is
                ' flagged for it.
                If BVal(dt3.Rows(0)("Kedvezmény csak a számlán legyen egyben levonva")) Then
                    ' *** Kedvezmény kell egyben levonva
                    BizonylatvegehezEgyKedvezmenysorFelvitele(nId, dt3.Rows(0)("Kedvezmény százaléka"))
                End If
            End If
        End If

        'Fizetési mód és határidő bele rakása az új bizonylatba
        Dim nPt_t_fizetesimod_id As Integer
        Dim nIntNapFizetesiHatarido As Integer = 0

        ' A payment method on the source wins, and its term starts at 0 days. Otherwise the
        ' customer's defaults are used.
        If dtForras.Rows(0)("pt_t_fizetesimod_id") > 0 Then
            nPt_t_fizetesimod_id = dtForras.Rows(0)("pt_t_fizetesimod_id")
            nIntNapFizetesiHatarido = 0
        Else
            If dt3.Rows.Count = 1 Then
                nPt_t_fizetesimod_id = dt3.Rows(0)("Alapértelmezett fizetési mód id")
                nIntNapFizetesiHatarido = dt3.Rows(0)("Alapértelmezett fizetési határidő napokban")
            End If
        End If
        'Ha nincs fizetési mód, akkor megnézem, hogy létesik-e autómatikus fizetési mód kiirás.
        Dim dtAutomatikusFizetesmod As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_fizetesimod WHERE [Alapértelmezett]=TRUE LIMIT 1")
        ' This is the last fallback, to the system default payment method. If none exists, the id
        ' stays 0.
        If nPt_t_fizetesimod_id <= 0 Then
            If dtAutomatikusFizetesmod.Rows.Count = 1 Then
                nPt_t_fizetesimod_id = dtAutomatikusFizetesmod.Rows(0)("id")
                nIntNapFizetesiHatarido = dtAutomatikusFizetesmod.Rows(0)("Alapértelmezett fizetési határidő napokban")
            End If
        End If
        Dim strNIntFizetesmod As String = Id2Megnevezes(nPt_t_fizetesimod_id, "pt_t_fizetesimod", "Fizetési mód")
        ' A zero-day term is replaced by the default method's term even when the payment method
        ' came from the source or the customer. For example, a source method with 0 days and a
        ' default of 8 days gives a due date of now + 8.
        If nIntNapFizetesiHatarido = 0 And dtAutomatikusFizetesmod.Rows.Count > 0 Then
            nIntNapFizetesiHatarido = dtAutomatikusFizetesmod.Rows(0)("Alapértelmezett fizetési határidő napokban")
        End If
        ' The due date counts from the current time, not from the performance date.
        SQL.Add2Transaction("UPDATE pt_m_bizonylat_fej SET [pt_t_fizetesimod_id]=" & nPt_t_fizetesimod_id & ",[Fizetési határidő]='" & SQL.SqlDatum(Now.AddDays(nIntNapFizetesiHatarido), False) & "',[Fizetési mód]='" & SqlT(strNIntFizetesmod) & "' WHERE [id]=" & nId)
        SQL.EndTransaction()
        Bizonylatmasolasa = nId
    End Function

End Module
