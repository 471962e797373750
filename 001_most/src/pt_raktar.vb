' Records a stock movement document: for each stocked item id it changes the warehouse stock by
' quantity times direction and writes one movement line, creating the movement header first if
' needed. The header is inserted once, with a new document number and zero totals, by the first
' item that passes the lookup. Header and line inserts go through SQL.Add2Transaction. A final
' UPDATE fills in the header totals, but only when the summed net value is positive. Optionally it
' also adds stock to a target warehouse and updates the moving-average purchase price for inbound
' lines.
Partial Module pt_raktar
    ''' <summary>
    ''' Returns the header id. Because that id is ByRef, a caller can pass an existing header id to
    ''' append lines to it instead of creating a new header.
    ''' </summary>
    Public Function KeszletModositasaEsBizonylatLetrehozasa_Tranzakcioban(ByVal nPt_t_raktarak_id As Integer, ByVal nIrany As Integer, ByVal aPt_t_tetel_id() As Integer, ByVal aMennyiseg() As Single, ByVal cBizonylatMegjegyzes As String, ByVal nPartner_pt_t_ugyfel_id As Integer, ByVal cPartner_ügyfél_neve As String, Optional ByRef nPt_raktar_mozgas_fej_id As Integer = 0, Optional ByVal pgCon_ezthasznald As Devart.Data.PostgreSql.PgSqlConnection = Nothing, Optional ByVal aLejaratiDatum() As DateTime = Nothing, Optional ByVal nPt_t_raktarak_id_celraktar As Integer = 0, Optional ByVal aNettoEgysegar() As Single = Nothing, Optional ByVal cPenznem As String = "HUF", Optional ByVal nArfolyam As Single = 1) As Integer
        ' Lookups below use this connection, so it falls back to the shared SQL.PGcon when the
        ' caller passes none.
        If IsNothing(pgCon_ezthasznald) Then pgCon_ezthasznald = SQL.PGcon
        ' Company data is loaded lazily because the header insert reads its id and bookkeeping
        ' currency.
        If IsNothing(drPt_t_cegadatok) Then drPt_t_cegadatok_ini()
        Dim nSorszam As Integer

        ' Loaded only once; the header takes the user id from row 0 of this table.
        If IsNothing(dtPt_v_t_felhasznalo) Then dtPt_v_t_felhasznalo = SQL.Sql2DataTable("SELECT * FROM pt_v_t_felhasznalo WHERE [id]=1")

        ' Row 0 is read unconditionally in the header insert, so the warehouse id must exist.
        Dim dtPt_t_raktarak As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE [id]=" & Sval(nPt_t_raktarak_id), False, pgCon_ezthasznald)
        Dim dtPt_v_t_tetel As DataTable
        Dim nI As Integer
        Dim cBizonylatSorszám As String
        Dim nBizonylatNettoÉrték, nNettoEgységár, nBizonylatÁfaÉrték As Single
        nBizonylatNettoÉrték = 0
        nNettoEgységár = 0
        nBizonylatÁfaÉrték = 0
        ' aMennyiseg, aNettoEgysegar and aLejaratiDatum are indexed with the same nI, so each one
        ' that is used must be at least as long as the item id array.
        For nI = 0 To UBound(aPt_t_tetel_id)
            ' The filter on Szolgáltatás=FALSE plus LIMIT 1 makes services and unknown ids return
            ' no row, so the check below skips them silently.
            dtPt_v_t_tetel = SQL.Sql2DataTable("SELECT [Megnevezés],[Cikkszám],[Mértékegység],[ÁFA kulcs] FROM pt_v_t_tetel WHERE [id]=" & Sval(aPt_t_tetel_id(nI)) & " AND [Szolgáltatás]=FALSE LIMIT 1", False, pgCon_ezthasznald)
            If dtPt_v_t_tetel.Rows.Count = 1 Then
                ' A header is created only while the id is still 0. Later items reuse the id that
                ' Add2Transaction filled in. If no item qualifies, no header is created and 0 is
                ' returned.
                If nPt_raktar_mozgas_fej_id = 0 Then
                    ' The number is taken before the retry loop, so every retry inserts the same
                    ' document number.
                    cBizonylatSorszám = KovetkezoRaktarBizonylatSorszama(nPt_t_raktarak_id, Now, nSorszam, pgCon_ezthasznald)

                    ' Up to five insert attempts. The last argument is True for attempts 1–4 and
                    ' False on the fifth. A success exits the loop.
                    For nA As Integer = 0 + 1 To 5 'Próbálkozzon max. ötször
                        If SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_fej " &
                                               "SET " &
                                               "[tmp]=FALSE," &
                                               "[Kelt]='" & SQL.SqlDatum(Now) & "'," &
                                               "[Alap pt_t_raktarak_id]=" & dtPt_t_raktarak.Rows(0)("id") & "," &
                                               "[Alap raktár címe]='" & SqlT(dtPt_t_raktarak.Rows(0)("Raktár címe")) & "'," &
                                               "[Irány]=" & nIrany & "," &
                                               "[Partner pt_t_ugyfel_id]=" & nPartner_pt_t_ugyfel_id & "," &
                                               "[Partner ügyfél neve]='" & SqlT(cPartner_ügyfél_neve) & "'," &
                                               "[Partner pt_t_raktarak_id]=0," &
                                               "[Partner raktár címe]=''," &
                                               "[Pénznem]='" & SqlT(cPenznem) & "'," &
                                               "[Pénznem KV]='" & SqlT(drPt_t_cegadatok("Könyvvezetés pénznem")) & "'," &
                                               "[Bizonylat sorszáma]='" & cBizonylatSorszám & "'," &
                                               "[Sorszám]=" & nSorszam & "," &
                                               "[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," &
                                               "[pt_t_cegadatok_id]=" & drPt_t_cegadatok("id") & "," &
                                               "[Bizonylat nettó érték]=0," &
                                               "[Bizonylat ÁFA érték]=0," &
                                               "[Bizonylat bruttó érték]=0," &
                                               "[Árfolyam]=" & SqlSzam(nArfolyam) & "," &
                                               "[Bizonylat megjegyzés]='" & SqlT(cBizonylatMegjegyzes) & "'," &
                                               "[Célraktár bevételezte]=TRUE", nPt_raktar_mozgas_fej_id, , IIf(nA < 5, True, False)) Then Exit For
                        ' Runs after every failed attempt, including the fifth.
                        Delay(2000)
                    Next
                End If
                ' With no price array every line is valued at zero, which also leaves the header
                ' totals at 0.
                If IsNothing(aNettoEgysegar) Then
                    nNettoEgységár = 0
                Else
                    nNettoEgységár = aNettoEgysegar(nI)
                End If
                aMennyiseg(nI) = Sval(aMennyiseg(nI))
                nPt_t_raktarak_id = Sval(nPt_t_raktarak_id)
                nNettoEgységár = Sval(nNettoEgységár)
                ' Starts at 0 so the check below can tell whether the insert returned a line id.
                Dim nPt_raktar_mozgas_tetel_id As Integer = 0
                ' The Új készlet value comes from KeszletModosit, so the stock itself changes
                ' while this SQL text is being built. For example, quantity 3 with direction -1
                ' books -3.
                SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_tetel " &
                                    "SET " &
                                    "[pt_raktar_mozgas_fej_id]=" & Sval(nPt_raktar_mozgas_fej_id) & "," &
                                    "[Tétel megnevezés]='" & SqlT(dtPt_v_t_tetel.Rows(0)("Megnevezés")) & "'," &
                                    "[pt_t_tetel_id]=" & Sval(aPt_t_tetel_id(nI)) & "," &
                                    "[Mértékegység]='" & SqlT(dtPt_v_t_tetel.Rows(0)("Mértékegység")) & "'," &
                                    "[Mennyiség]=" & SqlSzam(aMennyiseg(nI)) & "," &
                                    "[Új készlet]=" & SqlSzam(KeszletModosit(nPt_t_raktarak_id, aPt_t_tetel_id(nI), aMennyiseg(nI) * nIrany, New String() {})) & "," &
                                    "[Cikkszám]='" & SqlT(dtPt_v_t_tetel.Rows(0)("Cikkszám")) & "'," &
                                    "[Tétel nettó egységár]=" & SqlSzam(nNettoEgységár) & "," &
                                    "[Tétel bruttó egységár]=" & SqlSzam(Brutto(nNettoEgységár, Sval(dtPt_v_t_tetel.Rows(0)("ÁFA kulcs")))) & "," &
                                    "[Tétel nettó érték]=" & SqlSzam(nNettoEgységár * aMennyiseg(nI)) & "," &
                                    "[Tétel ÁFA érték]=" & SqlSzam(Afa(nNettoEgységár * aMennyiseg(nI), Sval(dtPt_v_t_tetel.Rows(0)("ÁFA kulcs")))) & "," &
                                    "[Tétel bruttó érték]=" & SqlSzam(Brutto(nNettoEgységár * aMennyiseg(nI), Sval(dtPt_v_t_tetel.Rows(0)("ÁFA kulcs")))) & "," &
                                    "[Tétel megjegyzés]='" & "" & "'," &
                                    "[ÁFA kulcs]=0," &
                                    "[ÁFA neve]=''", nPt_raktar_mozgas_tetel_id)

                ' The moving-average price is updated only for inbound (nIrany = 1) lines with
                ' prices, a positive quantity and a returned line id. The price is converted at
                ' the exchange rate in Decimal, e.g. 10 × 400 = 4000.
                If nIrany = 1 AndAlso Not IsNothing(aNettoEgysegar) AndAlso aMennyiseg(nI) > 0 AndAlso nPt_raktar_mozgas_tetel_id > 0 Then
                    CsusztatottNettoBeszerzesiAtlagarFrissitese(nPt_raktar_mozgas_tetel_id, nPt_t_raktarak_id, CDec(nNettoEgységár) * CDec(nArfolyam))
                End If
                ' Net and VAT are summed per line using the item's VAT rate. The header gross
                ' value is later written as their sum.
                nBizonylatNettoÉrték = nBizonylatNettoÉrték + nNettoEgységár * aMennyiseg(nI)
                nBizonylatÁfaÉrték = nBizonylatÁfaÉrték + Afa(nNettoEgységár * aMennyiseg(nI), Sval(dtPt_v_t_tetel.Rows(0)("ÁFA kulcs")))
                ' For a transfer, the target warehouse always gains the positive quantity,
                ' whatever the direction. aLejaratiDatum must then be supplied, since it is
                ' indexed here.
                If nPt_t_raktarak_id_celraktar > 0 Then
                    KeszletModosit(nPt_t_raktarak_id_celraktar, aPt_t_tetel_id(nI), aMennyiseg(nI), , aLejaratiDatum(nI))
                End If
            End If
        Next

        'Bizonylatfej kiegészítése összesített értékekkel
        If nBizonylatNettoÉrték > 0 Then SQL.Add2Transaction("UPDATE pt_raktar_mozgas_fej " &
                                                             "SET " &
                                                             "[Bizonylat nettó érték]=" & SqlSzam(nBizonylatNettoÉrték) & "," &
                                                             "[Bizonylat ÁFA érték]=" & SqlSzam(nBizonylatÁfaÉrték) & "," &
                                                             "[Bizonylat bruttó érték]=" & SqlSzam(nBizonylatNettoÉrték + nBizonylatÁfaÉrték) & " " &
                                                             "WHERE [id]=" & Sval(nPt_raktar_mozgas_fej_id))

        ' Returns 0 when no header was created and none was passed in.
        Return nPt_raktar_mozgas_fej_id
    End Function
End Module
