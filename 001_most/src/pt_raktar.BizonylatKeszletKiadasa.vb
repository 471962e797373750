' Issues the stock-relevant lines of a business document from warehouse stock, in one of two ways
' chosen by whether the document header carries a tour warehouse id. For a tour, each non-service
' line that has a source warehouse becomes a reservation row for the document's client, reserved
' until the tour date, and stock is left untouched. Otherwise the lines are grouped by source
' warehouse. Each group gets its own outgoing warehouse movement document with a fresh serial
' number. Its lines are written while KeszletModosit lowers stock, with bill-of-materials items
' issued through their components. All writes of that path are queued through
' pt.SQL.Add2Transaction and, by default, wrapped in a transaction opened and closed here.
Imports System.Data.SqlClient
Imports Devart.Data.PostgreSql
Imports System.Data
Imports System.Web
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers

Partial Module pt_raktar
    ''' <summary>
    ''' nPt_m_bizonylat_fej_id must name an existing pt_m_bizonylat_fej row, since Rows(0) is read
    ''' without a count check. lKulonTranzakcioban only matters on the non-tour path, which queues
    ''' every statement with Add2Transaction without testing lTransactionActive. So pass False only
    ''' when the caller has already opened a transaction.
    ''' </summary>
    Public Sub BizonylatTeleteivelKeszletModoitasa(nPt_m_bizonylat_fej_id As Integer, Optional ByVal lKulonTranzakcioban As Boolean = True)
        'Az átadott Bizonylat összes tételének kiadása a készletből                          

        'Ez a fgv készletet (= nyilvántartási mennyiséget) manipulál, az azonnali készletet NEM!

        'Raktáranként külön raktárbizonylatba vezeti ki a bizonylat tételeinek mennyiségét

        Dim nBizonylatSorszam As Integer = 0
        ' The next movement document serial, as a number and as formatted text.
        ' RaktarKovetkezoBizonylatSorszama fills both for each warehouse, and they are used only
        ' in that warehouse's movement header.
        Dim cBizonylatSorszam As String = ""
        Dim i As Integer
        Dim k As Integer

        Dim dt2 As DataTable       'A bizonylat tételei
        ' Distinct source warehouse ids of the document's lines. At most one movement document is
        ' written per row.
        Dim dt4 As DataTable
        Dim dtPt_m_bizonylat_fej As DataTable
        ' Bill-of-materials components of the current line's item. An empty result marks an
        ' ordinary item.
        Dim dt55 As DataTable
        Dim dtPt_t_raktarak As DataTable
        Dim dtPt_t_ugyfel As DataTable
        Dim dtPt_x_bizonylattipus As DataTable
        ' Serial numbers registered on the current document line, capped at the line's whole
        ' quantity.
        Dim dtGyariszamos As DataTable = Nothing
        Dim xm As Integer
        ' Ids of the movement header and movement line just inserted. Add2Transaction returns them
        ' through its id-column argument, and the rows queued after them use them as foreign keys.
        Dim nPt_raktar_mozgas_fej_id As Integer
        Dim nPt_raktar_mozgas_tetel_id As Integer
        ' A column fragment ending in its own comma, or empty, so the INSERT stays valid whether
        ' or not the line has an expiry date.
        Dim cLejaratiDatumSzoveg As String
        Dim dLejaratiDatumDatum As DateTime
        ' Stays Nothing when the line has no serials, and KeszletModosit receives it that way.
        Dim tomGyariszamok() As String = Nothing


        dtPt_m_bizonylat_fej = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id)
        ' Sval turns the tour warehouse column into a number. A positive id selects the
        ' reservation path; zero or an empty value selects the stock-issue path.
        If pt.Sval(dtPt_m_bizonylat_fej.Rows(0).Item("Túra pt_t_raktarak_id")) > 0 Then
            'Ha Túra, akkor nem az eredeti bizonylat mögötti készletet módosítjuk, hanem az átadó targonca készletének foglalását fogjuk növelni!
            ' A túránál a szolgáltatásokat kihagyjuk, mert azok pluszban keletkeznek és később is nyomon kell követni (számlázás, ...)
            '1-    Felvesszük az összes fogyó tételt, feltöltjük a foglalási táblába.
            'FOGLALTA=pt_gy_keszlet_foglalas (Kelt v (Lefoglalva eddig) v pt_t_felhasznalo_id v pt_t_raktarak_id v pt_m_bizonylat_tetel_id v Lefoglalt mennyiség v Kiajánlott nettó ár v Kiajánlott nettó ár pénznem v Megjegyzés v pt_t_jarmu_id v pt_t_ugyfel_id ^ id)
            dt2 = pt.SQL.Sql2DataTable("SELECT pt_m_bizonylat_tetel.* FROM pt_m_bizonylat_tetel LEFT JOIN pt_t_tetel ON pt_m_bizonylat_tetel.pt_t_tetel_id=pt_t_tetel.id WHERE pt_m_bizonylat_tetel.pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id & " AND pt_t_tetel.[Szolgáltatás]=FALSE AND pt_m_bizonylat_tetel.[Forrás pt_t_raktarak_id]>0 ORDER BY pt_m_bizonylat_tetel.[id]")
            ' Each line becomes one reservation: the reserved quantity is the line quantity, the
            ' offered price is zero in HUF and the vehicle id is zero. The line id is stored so
            ' the reservation-delete step of the other path can match it by document line.
            For k = 0 To dt2.Rows.Count - 1
                Dim cUjSor As String = "INSERT INTO pt_gy_keszlet_foglalas SET " &
                       "[Kelt]='" & pt.SQL.SqlDatum(Now(), False, True) & "'," &
                       "[Lefoglalva eddig]='" & pt.SQL.SqlDatum(dtPt_m_bizonylat_fej.Rows(0).Item("Túra dátum"), True, False) & "'," &
                       "[pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0).Item("id") & "," &
                       "[pt_t_tetel_id]=" & dt2.Rows(k).Item("pt_t_tetel_id") & "," &
                       "[pt_t_raktarak_id]=" & dt2.Rows(k).Item("Forrás pt_t_raktarak_id") & "," &
                       "[Lefoglalt mennyiség]=" & pt.SqlSzam(dt2.Rows(k).Item("Mennyiség"), False) & "," &
                       "[Kiajánlott nettó ár]=0," &
                       "[Kiajánlott nettó ár pénznem]=" & "'HUF'," &
                       "[Megjegyzés]='" & "Túra foglalás" & "'," &
                       "[pt_t_jarmu_id]=" & 0 & "," &
                       "[pt_t_ugyfel_id]=" & dtPt_m_bizonylat_fej.Rows(0).Item("pt_t_ugyfel_id") & "," &
                       "[pt_m_bizonylat_tetel_id]=" & dt2.Rows(k).Item("id") & " " & ""

                ' Reservations join a transaction when one is already open, and otherwise each
                ' INSERT runs at once. So this path works with or without a caller's transaction.
                If pt.SQL.lTransactionActive Then
                    pt.SQL.Add2Transaction(cUjSor)
                Else
                    pt.SQL.Sql2Execute(cUjSor)
                End If
            Next
        Else
            'Ha NEM Túra, azaz egy készlet ÁLLOMÁNYOZÓ raktárr módosításról van szó, akkor felkészülünk a készletváltozást tükröző BIZONYLATIRTÁSRA:
            'A bizonylatfejnél azt a raktárat adjuk meg, ahonnan az áruk mozogtak (illetve a minusz jelet)
            dtPt_t_ugyfel = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & dtPt_m_bizonylat_fej.Rows(0).Item("pt_t_ugyfel_id"))
            dtPt_x_bizonylattipus = pt.SQL.Sql2DataTable("SELECT * FROM pt_x_bizonylattipus WHERE [id]=" & dtPt_m_bizonylat_fej.Rows(0).Item("pt_x_bizonylattipus_id"))
            ' Lines with a zero or empty source warehouse fail the > 0 test and are never issued.
            dt4 = pt.SQL.Sql2DataTable("SELECT DISTINCT [Forrás pt_t_raktarak_id] FROM pt_m_bizonylat_tetel WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id & " AND [Forrás pt_t_raktarak_id]>0")

            ' The transaction spans the loop over all warehouses, so every movement document of
            ' this source document shares it.
            If lKulonTranzakcioban Then pt.SQL.BeginTransaction("Raktár készlet módosítása.", System.Data.IsolationLevel.ReadCommitted)


            For i = 0 To dt4.Rows.Count - 1
                dtPt_t_raktarak = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE [id]=" & dt4.Rows(i).Item("Forrás pt_t_raktarak_id"))
                ' The serial is requested with this warehouse's id and the current time, before
                ' its lines are read.
                pt.RaktarKovetkezoBizonylatSorszama(dt4.Rows(i).Item("Forrás pt_t_raktarak_id"), pt.Snow(False, False), nBizonylatSorszam, cBizonylatSorszam)

                dt2 = pt.SQL.Sql2DataTable("SELECT pt_m_bizonylat_tetel.*, E1.[Forrás pt_m_bizonylat_tetel_id] AS [E1_id],E2.[Forrás pt_m_bizonylat_tetel_id] AS [E2_id],E3.[Forrás pt_m_bizonylat_tetel_id] AS [E3_id],pt_v_t_tetel_atlagos_beszerzesiar.[Átlagos beszerzési nettó ár KV] FROM pt_m_bizonylat_tetel " &
                                    "LEFT JOIN pt_t_tetel ON pt_m_bizonylat_tetel.pt_t_tetel_id=pt_t_tetel.id " &
                                    "LEFT JOIN pt_v_t_tetel_atlagos_beszerzesiar ON pt_v_t_tetel_atlagos_beszerzesiar.pt_t_tetel_id=pt_m_bizonylat_tetel.pt_t_tetel_id " &
                                    "left join pt_m_bizonylat_tetel as E1 ON E1.[id]=pt_m_bizonylat_tetel.[Forrás pt_m_bizonylat_tetel_id] " &
                                    "left join pt_m_bizonylat_tetel as E2 ON E2.[id]=E1.[Forrás pt_m_bizonylat_tetel_id] " &
                                    "left join pt_m_bizonylat_tetel as E3 ON E3.[id]=E2.[Forrás pt_m_bizonylat_tetel_id] " &
                                    "WHERE pt_m_bizonylat_tetel.pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id & " " &
                                    "AND pt_t_tetel.[Szolgáltatás]=FALSE " &
                                    "AND pt_m_bizonylat_tetel.[Forrás pt_t_raktarak_id]=" & dt4.Rows(i).Item("Forrás pt_t_raktarak_id") & " " &
                                    "ORDER BY pt_m_bizonylat_tetel.[id]")
                ' A warehouse whose lines are all services yields no rows and gets no movement
                ' header. Otherwise the header records Irány -1 as an outgoing movement, names the
                ' client as partner with no partner warehouse, and copies the currency, rate and
                ' totals from the source header. It also gets a note built from the document type
                ' name and the source document serial.
                If dt2.Rows.Count > 0 Then

                    '1 - Feltöltjük a raktárbizonylat fejet
                    pt.SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_fej SET " &
                        "[tmp]=FALSE," &
                        "[Kelt]='" & pt.SQL.SqlDatum(pt.Snow(False, False), False, True) & "'," &
                        "[Alap pt_t_raktarak_id]=" & (dt4.Rows(i).Item("Forrás pt_t_raktarak_id")) & "," &
                        "[Alap raktár címe]='" & pt.SqlT(dtPt_t_raktarak.Rows(0).Item("Raktár címe")) & "'," &
                        "[Irány]=" & -1 & "," &
                        "[Partner pt_t_ugyfel_id]=" & (dtPt_t_ugyfel.Rows(0).Item("id")) & "," &
                        "[Partner ügyfél neve]='" & (pt.SqlT(dtPt_t_ugyfel.Rows(0).Item("Számlázási név"))) & "'," &
                        "[Partner pt_t_raktarak_id]=" & 0 & "," &
                        "[Partner raktár címe]=''," &
                        "[Pénznem]='" & dtPt_m_bizonylat_fej.Rows(0).Item("Pénznem") & "'," &
                        "[Pénznem KV]='" & (pt.SqlT(pt.drPt_t_cegadatok.Item("Könyvvezetés pénznem"))) & "'," &
                        "[Bizonylat sorszáma]='" & (cBizonylatSorszam) & "'," &
                        "[Sorszám]=" & (nBizonylatSorszam) & "," &
                        "[pt_t_felhasznalo_id]=" & (pt.dtPt_v_t_felhasznalo.Rows(0).Item("id")) & "," &
                        "[pt_t_cegadatok_id]=" & pt.drPt_t_cegadatok.Item("id") & "," &
                        "[Bizonylat ÁFA érték]=" & (pt.SqlSzam(dtPt_m_bizonylat_fej.Rows(0).Item("Bizonylat ÁFA érték"), False)) & "," &
                        "[Árfolyam]=" & (pt.SqlSzam(dtPt_m_bizonylat_fej.Rows(0).Item("Árfolyam"), False)) & "," &
                        "[Bizonylat nettó érték]=" & pt.SqlSzam(dtPt_m_bizonylat_fej.Rows(0).Item("Bizonylat nettó érték"), False) & "," &
                        "" & "" &
                        "[Bizonylat bruttó érték]=" & pt.SqlSzam(dtPt_m_bizonylat_fej.Rows(0).Item("Bizonylat bruttó érték"), False) & "," &
                        "[Bizonylat megjegyzés]='" & pt.SqlT(dtPt_x_bizonylattipus.Rows(0).Item("Bizonylattípus megnevezése") & " sorszáma: ") & pt.SqlT(dtPt_m_bizonylat_fej.Rows(0).Item("Bizonylat sorszám")) & "'," &
                        "[Célraktár bevételezte]=TRUE" & "", nPt_raktar_mozgas_fej_id, -1, False, "id")

                    '2 - Feltöltjük a raktárbizonylat tételeket
                    For k = 0 To dt2.Rows.Count - 1
                        ' Builds one DELETE per line. With E1_id 20, E2_id 10 and no E3, the
                        ' condition reads the line's own id OR 20 OR 10 inside the parentheses.
                        ' The parentheses keep the client filter applied to every alternative.
                        Dim cWhere As String = ""
                        cWhere += "DELETE FROM pt_gy_keszlet_foglalas "
                        cWhere += "WHERE [pt_t_ugyfel_id]=" & dtPt_t_ugyfel.Rows(0).Item("id") & " " 'Ez kell, mert csak adott partner foglalásait töröljük. Egyébként a vásárlás miatt kisőprögetnénk az egész raktár foglalásait
                        cWhere += "AND ([pt_m_bizonylat_tetel_id] = " & dt2.Rows(k).Item("id") & " "
                        If pt.Sval(dt2.Rows(k).Item("E1_id")) > 0 Then cWhere += "Or [pt_m_bizonylat_tetel_id]=" & dt2.Rows(k).Item("E1_id") & " "
                        If pt.Sval(dt2.Rows(k).Item("E2_id")) > 0 Then cWhere += "Or [pt_m_bizonylat_tetel_id]=" & dt2.Rows(k).Item("E2_id") & " "
                        If pt.Sval(dt2.Rows(k).Item("E3_id")) > 0 Then cWhere += "Or [pt_m_bizonylat_tetel_id]=" & dt2.Rows(k).Item("E3_id") & " "
                        cWhere += ")"
                        pt.SQL.Add2Transaction(cWhere) 'Töröljük azokat a foglalásokat, amelyek ehhez a tételhez kapcsolhatók, mert MOST értékesítjük!

                        ' A non-empty result means the item is issued through its components
                        ' instead of itself.
                        dt55 = pt.SQL.Sql2DataTableTranzakcioban("Select * FROM pt_v_t_tetel_darabjegyzek WHERE [Szülő pt_t_tetel_id]=" & dt2.Rows(k).Item("pt_t_tetel_id"))
                        If dt55.Rows.Count = 0 Then
                            'Hagyományos tétel
                            tomGyariszamok = Nothing
                            ' Zero-quantity lines skip the serial lookup. Otherwise at most the
                            ' rounded absolute quantity is read; for example, a quantity of 3 or
                            ' -3 reads at most 3 serial rows.
                            If dt2.Rows(k).Item("Mennyiség") <> 0 Then
                                dtGyariszamos = pt.SQL.Sql2DataTableTranzakcioban("Select * FROM pt_m_bizonylat_tetel_gyariszam WHERE [pt_m_bizonylat_tetel_id]=" & dt2.Rows(k).Item("id") & " " &
                                                                         "LIMIT " & Math.Abs(pt.SRound(CDbl(dt2.Rows(k).Item("Mennyiség")), 0)))
                                If dtGyariszamos.Rows.Count > 0 Then
                                    ' The array is sized to the rows actually found, which can be
                                    ' fewer than the quantity.
                                    ReDim tomGyariszamok(dtGyariszamos.Rows.Count - 1)
                                    For xm = 0 To dtGyariszamos.Rows.Count - 1
                                        tomGyariszamok(xm) = dtGyariszamos.Rows(xm).Item("Gyári szám")
                                    Next
                                End If

                            End If

                            ' The movement line below calls KeszletModosit while its SQL text is
                            ' built. It passes the quantity negated (5 becomes -5), direction -1
                            ' and the client id, so the stock change is made before the INSERT is
                            ' queued, and its return value is written as Új készlet.
                            cLejaratiDatumSzoveg = ""
                            ' Assigning Nothing gives the DateTime its default value. That value
                            ' is what KeszletModosit receives when the line has no expiry date.
                            dLejaratiDatumDatum = Nothing
                            If Not IsDBNull(dt2.Rows(k).Item("Lejárati dátum")) Then
                                cLejaratiDatumSzoveg = "[Lejárati dátum]='" & pt.SQL.SqlDatum(dt2.Rows(k).Item("Lejárati dátum"), False, False) & "',"
                                dLejaratiDatumDatum = dt2.Rows(k).Item("Lejárati dátum")
                            End If

                            'Új készlet mutatja a tételhez viszonyított jelenlegi mennyiséget
                            pt.SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_tetel SET " &
                                           cLejaratiDatumSzoveg &
                                           "[LOT szám]='" & pt.SqlT(dt2.Rows(k).Item("LOT szám")) & "'," &
                                           "[pt_raktar_mozgas_fej_id]=" & (nPt_raktar_mozgas_fej_id) & "," &
                                           "[Tétel megnevezés]='" & (pt.SqlT(dt2.Rows(k).Item("Tétel megnevezés"))) & "'," &
                                           "[pt_t_tetel_id]=" & (dt2.Rows(k).Item("pt_t_tetel_id")) & "," &
                                           "[Mértékegység]='" & (pt.SqlT(dt2.Rows(k).Item("Mértékegység"))) & "'," &
                                           "[Mennyiség]=" & (pt.SqlSzam(dt2.Rows(k).Item("Mennyiség"), False)) & "," &
                                           "[Új készlet]=" & pt.SqlSzam(KeszletModosit(dtPt_t_raktarak.Rows(0).Item("id"), dt2.Rows(k).Item("pt_t_tetel_id"), dt2.Rows(k).Item("Mennyiség") * -1, tomGyariszamok, dLejaratiDatumDatum, dt2.Rows(k).Item("LOT szám"), -1, dtPt_t_ugyfel.Rows(0).Item("id")), False) & "," &
                            "[Cikkszám]='" & pt.SqlT(dt2.Rows(k).Item("Cikkszám")) & "'," &
                            "[Tétel nettó egységár]=" & pt.SqlSzam(dt2.Rows(k).Item("Tétel nettó egységár"), False) & "," &
                            "[Tétel bruttó egységár]=" & pt.SqlSzam(dt2.Rows(k).Item("Tétel bruttó egységár"), False) & "," &
                            "[Tétel nettó érték]=" & pt.SqlSzam(dt2.Rows(k).Item("Tétel nettó érték"), False) & "," &
                            "[Tétel ÁFA érték]=" & pt.SqlSzam(dt2.Rows(k).Item("Tétel ÁFA érték"), False) & "," &
                            "[Tétel bruttó érték]=" & pt.SqlSzam(dt2.Rows(k).Item("Tétel bruttó érték"), False) & "," &
                            "[Tétel megjegyzés]='" & pt.SqlT(dt2.Rows(k).Item("Megjegyzés")) & "'," &
                            "[Átlagos beszerzési nettó ár KV]=" & pt.SqlSzam(dt2.Rows(k).Item("Átlagos beszerzési nettó ár KV"), False) & "," &
                            "[ÁFA kulcs]=" & pt.SqlSzam(dt2.Rows(k).Item("ÁFA kulcs"), False) & "," &
                            "[ÁFA neve]='" & pt.SqlT(dt2.Rows(k).Item("ÁFA neve")) & "'", nPt_raktar_mozgas_tetel_id, -1, False, "id")

                            'Ha van mennyiségünk, akkor itt a gyári számokat is rögzítjük
                            If dt2.Rows(k).Item("Mennyiség") <> 0 Then
                                ' dtGyariszamos was refilled for this line under the same non-zero
                                ' quantity test. So these rows belong to the line just inserted,
                                ' and nPt_raktar_mozgas_tetel_id holds that line's new id.
                                For xm = 0 To dtGyariszamos.Rows.Count - 1
                                    pt.SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_tetel_gyariszam SET " &
                                           "[Gyári szám]='" & pt.SqlT(dtGyariszamos.Rows(xm).Item("Gyári szám")) & "'," &
                                           "[pt_raktar_mozgas_tetel_id]=" & nPt_raktar_mozgas_tetel_id)
                                Next
                            End If
                        Else
                            'Darabjegyzékes tétel
                            For m2 As Integer = 0 To dt55.Rows.Count - 1
                                ' A component's quantity is the parent quantity times its built-in
                                ' quantity. For example, 3 sets with 4 per set move 12, and
                                ' KeszletModosit gets -12 with no serials, the default date and an
                                ' empty LOT. Component lines carry zero prices but take the note
                                ' and VAT from the parent line, and the parent item itself gets no
                                ' movement line.
                                Dim nMozgatand As Double = dt2.Rows(k).Item("Mennyiség") * dt55.Rows(m2).Item("Beépülő mennyiség")
                                pt.SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_tetel SET " &
                                       "[pt_raktar_mozgas_fej_id]=" & (nPt_raktar_mozgas_fej_id) & "," &
                                       "[Tétel megnevezés]='" & (pt.SqlT(dt55.Rows(m2).Item("Gyermek megnevezés"))) & "'," &
                                       "[pt_t_tetel_id]=" & (dt55.Rows(m2).Item("Gyermek pt_t_tetel_id")) & "," &
                                       "[Mértékegység]='" & (pt.SqlT(dt55.Rows(m2).Item("Gyermek mértékegység"))) & "'," &
                                       "[Mennyiség]=" & (pt.SqlSzam(nMozgatand, False)) & "," &
                                       "[Új készlet]=" & pt.SqlSzam(KeszletModosit(dtPt_t_raktarak.Rows(0).Item("id"), dt55.Rows(m2).Item("Gyermek pt_t_tetel_id"), nMozgatand * -1, New String() {}, Nothing, "", -1, dtPt_t_ugyfel.Rows(0).Item("id")), False) & "," &
                            "[Cikkszám]='" & pt.SqlT(dt55.Rows(m2).Item("Gyermek cikkszám")) & "'," &
                            "[Tétel nettó egységár]=0," &
                            "[Tétel bruttó egységár]=0," &
                            "[Tétel nettó érték]=0," &
                            "[Tétel ÁFA érték]=0," &
                            "[Tétel bruttó érték]=0," &
                            "[Tétel megjegyzés]='" & pt.SqlT(dt2.Rows(k).Item("Megjegyzés")) & "'," &
                                "[ÁFA kulcs]=" & pt.SqlSzam(dt2.Rows(k).Item("ÁFA kulcs"), False) & "," &
                                "[ÁFA neve]='" & pt.SqlT(dt2.Rows(k).Item("ÁFA neve")) & "'", nPt_raktar_mozgas_tetel_id, -1, False, "id")
                            Next
                        End If

                    Next
                End If

            Next

            '3 - Lezárjuk a tranzakciót
            If lKulonTranzakcioban Then pt.SQL.EndTransaction()

        End If

    End Sub


End Module
