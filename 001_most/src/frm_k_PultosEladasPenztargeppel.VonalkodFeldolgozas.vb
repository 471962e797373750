' Handles one scanned or typed code at the point-of-sale form and turns it into the matching
' action on the draft receipt. The code is tried against several meanings in a fixed order, and
' the first one that matches ends the method. The order is an incoming document number, a "CSOMAG"
' surcharge code, a two-part quantity code, a customer code, and finally an item code that adds
' receipt rows. Draft receipt rows live in pt_pzt_nyugta with an empty receipt number and
' tmp=TRUE, and the queries here read and change those rows. The method also sets shared form
' fields (dtPt_v_t_tetel, dtPt_t_ugyfel, the expiry-date arrays and cLot), and FillGrid redisplays
' the result.
Imports System.Data
Imports System.Data.SqlTypes
Imports MySql.Data.MySqlClient
Imports most.pt

Partial Public Class frm_k_PultosEladasPenztargeppel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads txt_PosVonalkod and nud_PosMennyiseg and acts on the first meaning of the code that
    ''' matches. Dolgozom is called with True on entry. Every return path calls it with False before
    ''' leaving, so any new early Exit Sub must do the same.
    ''' </summary>
    Private Sub VonalkodBegepelve()
        Dolgozom(Me, True)

        Dim dt As DataTable
        Dim sErrorText As String

        'Vonalkód alapján tételt keresek
        Dim bKellGyariSzamotBepipalni As Boolean
        ' These two flags and iDarab (below) keep their defaults of False, False and 1 until they
        ' are passed to Vonalkod2tetelId. They are read only after that call, in the checks that
        ' decide the serial-number errors and the quantity multiplier.
        Dim bGyariSzamKotelezo As Boolean

        'Bejövő bizonylat vonalkódjának beolvasása
        dt = SQL.Sql2DataTable("SELECT [id] FROM pt_m_bizonylat_fej " _
                               & "WHERE ([Bizonylat sorszám]='" & SqlT(txt_PosVonalkod.Text) & "' OR [Bizonylat sorszám]='" & SqlT(BC(txt_PosVonalkod.Text)) & "') " _
                               & "AND [pt_x_bizonylattipus_id]=" & 5 & " " _
                               & "LIMIT 1")

        ' The input, raw or passed through BC, matched a document header of type id 5. Its rows
        ' are loaded onto the receipt, and no other interpretation of the code is tried.
        If dt.Rows.Count = 1 Then
            BejovoRendelesTeteleinekBeolvasasa(CInt(dt.Rows(0)("id")))
            FillGrid()
            BeepOk()
            BuborekTipp(txt_PosVonalkod, "Bejövő rendelés tételei beolvasva.")
            txt_PosVonalkod.Text = ""
            Dolgozom(Me, False)
            Exit Sub
        End If

        'Csomagjelölő kód ellenőrzése
        If UCase(SLeft(txt_PosVonalkod.Text, 6)) = "CSOMAG" Then
            'Csomagjelölő kód a beolvasásban. Feltétel hozzáadása.
            txt_PosVonalkod.Text = BC(txt_PosVonalkod.Text)

            ' The last two characters give a percentage. For example, "CSOMAG15" gives 15. If the
            ' value is 0, the block is skipped and the code is processed further as an ordinary
            ' code.
            Dim iSzazalek As Integer = Convert.ToInt32(Sval(SRight(txt_PosVonalkod.Text, 2)))

            If iSzazalek > 0 Then
                ' Picks the newest draft row entered by the current user (highest id), which is
                ' the row the percentage is applied to.
                Dim dtHiba As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_pzt_nyugta " _
                                                   & "WHERE [Nyugta sorszám]='' " _
                                                   & "AND [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & " " _
                                                   & "AND [tmp]=TRUE " _
                                                   & "ORDER BY [id] DESC " _
                                                   & "LIMIT 1")

                If dtHiba.Rows.Count = 1 Then
                    ' For 15 the multiplier is 1 + 15/100 = 1.15, so a gross unit price of 1000
                    ' becomes 1150. Unit prices and row values are scaled by the same factor, so
                    ' they stay consistent with the quantity.
                    Dim dSzorzo As Double = 1 + (iSzazalek / 100)

                    SQL.Sql2Execute("UPDATE pt_pzt_nyugta " _
                                    & "SET [Bruttó egységár]=[Bruttó egységár]*" & SqlSzam(dSzorzo) & "," _
                                    & "[Bruttó érték]=[Bruttó érték]*" & SqlSzam(dSzorzo) & "," _
                                    & "[Nettó egységár]=[Nettó egységár]*" & SqlSzam(dSzorzo) & "," _
                                    & "[Nettó érték]=[Nettó érték]*" & SqlSzam(dSzorzo) & " " _
                                    & "WHERE [id]=" & dtHiba.Rows(0)("id") & " " _
                                    & "LIMIT 1" _
                                    & "")
                End If

                ' The grid is refreshed and the input reset even when no draft row was found, so a
                ' surcharge code never falls through to the item lookup.
                FillGrid()

                txt_PosVonalkod.Text = ""
                nud_PosMennyiseg.Value = 1

                Dolgozom(Me, False)
                Exit Sub
            End If
        End If

        'Kétrészes-e a kód, és ha igen, részeire szedem, mert a segítségével is meghívhatják a tételt.
        Dim sTetelKod As String = SRight(BC(txt_PosVonalkod.Text), EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud__VonalkodSulyHosszKarakter"))
        ' The rightmost N characters are taken, with N read from the setting, and tested as a
        ' number. A value of 0 or a non-numeric tail means the code is not treated as two-part.
        If Sval(sTetelKod) > 0 Then
            'Igen, ez kétrészes kód.
            Dim iTermekKod As Integer = SLeft(sTetelKod, 2)
            Dim iSuly As Integer = SRight(sTetelKod, 3)
            ' The first two characters of the tail give the whole part and the last three give
            ' thousandths. With N = 5 and a tail of "01250", the result is 1 + 250/1000 = 1.25.
            Dim fMennyiseg As Single = CSng(iTermekKod + (iSuly / 1000))

            'Mennyiségi kategóriás vonalkód
            Dim sMennyisegkategoriasKod As String = SLeft(BC(txt_PosVonalkod.Text), Len(txt_PosVonalkod.Text) - EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud__VonalkodSulyHosszKarakter"))

            ' The prefix is the code minus its N-character tail. Its length is taken from the raw
            ' text, while the characters come from the BC result. The quantity is applied only if
            ' this prefix is a known item barcode. Otherwise the full code is left as it was.
            dt = SQL.Sql2DataTable("SELECT * FROM pt_t_tetel WHERE [Vonalkód]='" & SqlT(sMennyisegkategoriasKod) & "' LIMIT 1")
            If dt.Rows.Count = 1 Then
                'Ez a kód létezik mennyiségi kategóriás kódként.
                txt_PosVonalkod.Text = sMennyisegkategoriasKod
                nud_PosMennyiseg.Value = fMennyiseg
            Else
                'Itt a beolvasott  kód nem mennyiségi kategóriás kód.
            End If
        End If

        HibaBox("")
        ErrorProvider1.Clear()

        ' From here on, the value passed through BC is the one used for the customer lookup, the
        ' item lookup and the stored barcode.
        txt_PosVonalkod.Text = BC(txt_PosVonalkod.Text)

        'Ügyfélkód ellenőrzése
        dtPt_t_ugyfel = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel " _
                                          & "WHERE [Ügyfélkód]='" & SqlT(txt_PosVonalkod.Text) & "' " _
                                          & "LIMIT 1")
        ' A match on customer code selects that customer and ends the method without adding any
        ' item. dtPt_t_ugyfel is overwritten on every call, including when no customer matches.
        If dtPt_t_ugyfel.Rows.Count = 1 Then
            tssl_UgyfelNeve.Text = UCase(Strim(dtPt_t_ugyfel.Rows(0)("Számlázási név"))) & " (" & dtPt_t_ugyfel.Rows(0)("Kedvezmény százaléka") & "%)"
            ' The Tag keeps the customer id. It is later passed to
            ' TetelNettoEladasiEgysegaraBeallitasokSzerint for pricing and stored as
            ' pt_t_ugyfel_id on new rows.
            tssl_UgyfelNeve.Tag = dtPt_t_ugyfel.Rows(0)("id")
            tssl_UgyfelNeve.Font = New Font(tssl_UgyfelNeve.Font.Name, tssl_UgyfelNeve.Font.Size, FontStyle.Underline)

            txt_PosVonalkod.Text = ""

            Dolgozom(Me, False)

            BuborekTipp(txt_PosVonalkod, "Ügyfél kiválasztva!")

            'Ilyenkor megyek végig a listán, hogy ha termék volt rajta, akkor tételek árának átszámítása ügyfélkártya szerint.

            If Usr_datagridview1.DataGridView1.Rows.Count > 0 Then
                ' Rows already in the grid were priced before this customer was chosen. The user
                ' decides whether they are recalculated, and declining leaves their prices
                ' unchanged.
                If pt_MsgBox.MsgBox("A listán szerepel már " & Usr_datagridview1.DataGridView1.Rows.Count & " tétel. Ezen tételek árainak átszámítása ügyfélkártya szerint?", vbQuestion + vbYesNo, Text) = vbYes Then

                    Dolgozom(Me, True)

                    ' The per-row updates are collected with Add2Transaction and finished by
                    ' EndTransaction after the loop, so all repriced rows are written as one
                    ' batch.
                    SQL.BeginTransaction("Tételek átárazása")

                    ' Repricing covers all draft rows of this till (pt_t_penztargep_id). The
                    ' surcharge lookup above filters by user instead.
                    Dim dt_Tetelek As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_pzt_nyugta " _
                                                                    & "WHERE [Nyugta sorszám]='' " _
                                                                    & "AND [pt_t_penztargep_id]=" & nPt_t_penztargep_id & " " _
                                                                    & "AND [tmp]=TRUE " _
                                                                    & "ORDER BY [id]")

                    'Végig kell menni a tételeken, módosítani kell az árakat.
                    For i As Integer = 0 To dt_Tetelek.Rows.Count - 1

                        Dim dNetto As Double = 0.0
                        Dim dBrutto As Double = 0.0

                        dtPt_v_t_tetel = SQL.Sql2DataTable("SELECT " _
                            & "[Vonalkód]," _
                            & "[Megnevezés]," _
                            & "[id]," _
                            & "[Eladási nettó egységár]," _
                            & "[pt_t_afakulcs_id]," _
                            & "[ÁFA neve]," _
                            & "[ÁFA kulcs]," _
                            & "[Mértékegység]," _
                            & "[Mértékegység]," _
                            & "[Átlagos beszerzési nettó ár KV]," _
                            & "[Átlagos beszerzési bruttó ár KV]," _
                            & "[Beszerzési nettó egységár]," _
                            & "[Beszerzési bruttó egységár]," _
                            & "[Szolgáltatás]," _
                            & "[Gyári szám használata]," _
                            & "[Lejárati dátum kezelése] " _
                            & "FROM pt_v_t_tetel " _
                            & "WHERE [id]=" & dt_Tetelek.Rows(i)("pt_t_tetel_id") & " " _
                            & "LIMIT 1")

                        'Árkategórias kedvezmény számítása is itt

                        'ARKATEGORIASÍTÁS AKTÍV
                        dNetto = TetelNettoEladasiEgysegaraBeallitasokSzerint(dtPt_v_t_tetel.Rows(0)("id"), tssl_UgyfelNeve.Tag, "HUF")
                        'ARKATEGORIASÍTÁS AKTÍV


                        dNetto = Kedvezmeny(dNetto)
                        ' Each row's price is built in the same order used for new rows below:
                        ' customer-aware net price, then Kedvezmeny, then gross from the item's
                        ' VAT rate. The price-group override applied to new rows is not applied
                        ' here.
                        dBrutto = Brutto(dNetto, dtPt_v_t_tetel.Rows(0)("ÁFA kulcs"))


                        ' Row values are recalculated in SQL as unit price × the row's existing
                        ' quantity, so quantities and expiry dates stay as they were.
                        SQL.Add2Transaction("UPDATE pt_pzt_nyugta " _
                                            & "SET [Bruttó egységár]=" & SqlSzam(dBrutto) & "," _
                                            & "[Bruttó érték]=" & SqlSzam(dBrutto) & "*[Mennyiség]," _
                                            & "[Nettó egységár]=" & SqlSzam(dNetto) & "," _
                                            & "[Nettó érték]=" & SqlSzam(dNetto) & "*[Mennyiség] " _
                                            & "WHERE [id]=" & dt_Tetelek.Rows(i)("id") & " " _
                                            & "")

                    Next
                    SQL.EndTransaction()

                    FillGrid()

                End If
            End If

            txt_PosVonalkod.Focus()

            Dolgozom(Me, False)

            Exit Sub
        End If

        ' Multiplies the entered quantity in the stock check, the expiry allocation and the row
        ' amounts.
        Dim iDarab As Integer = 1

        'Tétel betöltése
        dtPt_v_t_tetel = SQL.Sql2DataTable("SELECT " _
               & "[Vonalkód]," _
               & "[Megnevezés]," _
               & "[id]," _
               & "[Eladási nettó egységár]," _
               & "[pt_t_afakulcs_id]," _
               & "[ÁFA neve]," _
               & "[ÁFA kulcs]," _
               & "[Mértékegység]," _
               & "[Mértékegység]," _
               & "[Átlagos beszerzési nettó ár KV]," _
               & "[Átlagos beszerzési bruttó ár KV]," _
               & "[Beszerzési nettó egységár]," _
               & "[Beszerzési bruttó egységár]," _
               & "[Szolgáltatás]," _
               & "[Gyári szám használata]," _
               & "[Lejárati dátum kezelése],[Pénznem] " _
               & "FROM pt_v_t_tetel " _
               & "WHERE [id]=" & Vonalkod2tetelId(txt_PosVonalkod.Text, bGyariSzamKotelezo, bKellGyariSzamotBepipalni, iDarab) & " " _
               & "LIMIT 1")

        ' No item row means the code matched no item. If Vonalkod2tetelId set
        ' bKellGyariSzamotBepipalni, the message asks for the serial number instead.
        If dtPt_v_t_tetel.Rows.Count = 0 Then
            'Ismeretlen termék
            sErrorText = pt_dic.x("Ismeretlen vonalkód!")
            If bKellGyariSzamotBepipalni Then sErrorText = pt_dic.x("A tétel gyári számát kell beolvasni!")

            SetError(lbl_PosVonalkod, ErrorProvider1, sErrorText)
            HibaBox(sErrorText)
            Dolgozom(Me, False)
            txt_PosVonalkod.Focus()
            txt_PosVonalkod.SelectAll()
            Exit Sub
        Else
            '========================================================================================================================
            'Tétel gyári szám használata esetén visszaellenőrzés, hogy valóban gyári számot olvastak-e be.
            '========================================================================================================================
            If Not bKellGyariSzamotBepipalni And bGyariSzamKotelezo Then
                ' The item requires a serial number, but the scanned code was not one, so the scan
                ' is rejected and the text is left selected for rescanning.
                sErrorText = pt_dic.x("A tétel gyári számát kell beolvasni!")

                SetError(lbl_PosVonalkod, ErrorProvider1, sErrorText)
                HibaBox(sErrorText)
                Dolgozom(Me, False)
                txt_PosVonalkod.Focus()
                txt_PosVonalkod.SelectAll()
                Exit Sub
            End If
            '========================================================================================================================

            'Ha gyári számos vonalkódot olvastak be, akkor mennyiség 1.
            If bKellGyariSzamotBepipalni Then nud_PosMennyiseg.Value = 1

            'Ha nem engedélyezett a negatív készlet kezelés, akkor itt meg kell vizsgálom, hogy van-e elég raktáron belőle.
            If dtPt_v_t_tetel.Rows(0)("Szolgáltatás") = False _
                And dtPt_t_raktarak.Rows(0)("Negatív készlet megengedett") = False Then
                ' Totals this item's quantity already on this till's draft rows, so that repeated
                ' scans are counted against stock.
                Dim dtKosar As DataTable = SQL.Sql2DataTable("SELECT SUM([Mennyiség]) AS [Mennyiség] " _
                    & "FROM pt_pzt_nyugta " _
                    & "WHERE [pt_t_tetel_id]=" & dtPt_v_t_tetel.Rows(0)("id") & " " _
                    & "AND [pt_t_penztargep_id]=" & nPt_t_penztargep_id & " " _
                    & "AND [tmp]=TRUE " _
                    & "")

                ' Only the existence of a stock row with enough quantity is checked. For example,
                ' with quantity 2, iDarab 1 and 3 already in the basket, the warehouse row needs
                ' at least 5.
                Dim dt_Keszlet As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_raktar_keszlet " _
                    & "WHERE [pt_t_tetel_id]=" & dtPt_v_t_tetel.Rows(0)("id") & " " _
                    & "AND pt_t_raktarak_id=" & nPt_t_raktarak_id & " " _
                    & "AND [Mennyiség]>=" & SqlSzam(nud_PosMennyiseg.Value * iDarab + Sval(dtKosar.Rows(0)("Mennyiség"))) & " " _
                    & "LIMIT 1")

                If dt_Keszlet.Rows.Count = 0 Then
                    SetError(lbl_PosVonalkod, ErrorProvider1, pt_dic.x("Nincs készleten a termék."))
                    HibaBox(pt_dic.x("Nincs készleten a termék."))
                    Dolgozom(Me, False)
                    txt_PosVonalkod.Focus()
                    txt_PosVonalkod.SelectAll()
                    Exit Sub
                End If
            End If

            ' The arrays and lot are shared form fields. They are cleared so that a previous
            ' scan's expiry split cannot leak into this one.
            aLejaratatiDatum = Nothing
            aLejaratatiDatumMennyiseg = Nothing

            cLot = ""

            'Ha a tételt lejárati dátum mentén számon tartjuk, akkor kell most a lejárati dátum:
            If BVal(dtPt_v_t_tetel.Rows(0)("Lejárati dátum kezelése")) Then
                'Ha a beállításban FIFO szerinti kiadás van kijelölve, akkor a készletből a legrégebbi lejárati dátumokat veszem.
                'A lekérdezés eleve a legrégebbi lejárati dátumú készletet hozza ki, így elég elsőre venni azt.
                If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_PenztergepenFifoSzerintiKiadas")) Then


                    ' The rows come back oldest expiry first, so the loop below takes stock from
                    ' the earliest-expiring batches first.
                    Dim dt_LejaratiDatum As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_raktar_keszlet_lejaratidatum " _
                                  & "WHERE pt_t_raktarak_id=" & nPt_t_raktarak_id & " AND [pt_t_tetel_id]=" & dtPt_v_t_tetel.Rows(0)("id") & " " _
                                  & "AND [Mennyiség] > " & 0 & " " _
                                  & "ORDER BY [Lejárati dátum] " _
                                  & "")


                    ' This is the quantity still to be allocated. Each batch taken reduces it.
                    Dim dMennyiseg As Single = CSng(nud_PosMennyiseg.Value * iDarab)

                    For i As Integer = 0 To dt_LejaratiDatum.Rows.Count - 1
                        Dim dMennyiseg2 As Single = CSng(dt_LejaratiDatum.Rows(i)("Mennyiség"))

                        '==========================================================================================================
                        'Pultos kasszában a lejárati dátum melletti, nyugtán már szereplő mennyiség levonása.
                        '==========================================================================================================
                        Dim dtHiba As DataTable = SQL.Sql2DataTable("SELECT SUM([Mennyiség]) " _
                            & "FROM pt_pzt_nyugta " _
                            & "WHERE [Nyugta sorszám]='' " _
                            & "AND [pt_t_penztargep_id]=" & nPt_t_penztargep_id & " " _
                            & "AND [tmp]=TRUE " _
                            & "AND [Lejárati dátum]='" & SQL.SqlDatum(CDate(dt_LejaratiDatum.Rows(i)("Lejárati dátum")), False, False) & "' " _
                            & "AND [pt_t_tetel_id]=" & dtPt_v_t_tetel.Rows(0)("id"))

                        ' The quantity of this batch already on the draft receipt is subtracted,
                        ' so two scans cannot both claim the same units.
                        dMennyiseg2 -= CSng(Sval(dtHiba.Rows(0)(0)))
                        '==========================================================================================================

                        Dim dSzam As Single = Math.Min(dMennyiseg2, dMennyiseg)

                        ' For example, a need of 5, batch A with 3 in stock and 1 already on the
                        ' receipt, and batch B with 10 gives A = 2 and B = 3. If the batches run
                        ' out first, the arrays hold less than the requested quantity.
                        If dSzam > 0 Then
                            'Ha az érdemi mennyiség >0, akkor hozzáadom a tömbökhöz.

                            If IsNothing(aLejaratatiDatum) Then
                                ReDim aLejaratatiDatum(0)
                                ReDim aLejaratatiDatumMennyiseg(0)
                            Else
                                ReDim Preserve aLejaratatiDatum(UBound(aLejaratatiDatum) + 1)
                                ReDim Preserve aLejaratatiDatumMennyiseg(UBound(aLejaratatiDatumMennyiseg) + 1)
                            End If

                            aLejaratatiDatum(UBound(aLejaratatiDatum)) = CDate(dt_LejaratiDatum.Rows(i)("Lejárati dátum"))
                            aLejaratatiDatumMennyiseg(UBound(aLejaratatiDatumMennyiseg)) = dSzam
                            dMennyiseg -= dSzam
                        End If

                        ' Allocation stops as soon as the need is covered, so later batches are
                        ' not touched.
                        If dMennyiseg <= 0 Then
                            Exit For
                        End If

                    Next

                Else
                    Dim dLejaratiDatum As Date = Nothing
                    ' Without FIFO the user picks the expiry date in a dialog, which also fills
                    ' cLot. The whole quantity goes to that single date, and cancelling aborts the
                    ' scan.
                    If pt_raktar.TetelLejaratDatumValasztas_Adatlap(dtPt_v_t_tetel.Rows(0)("id"), nud_PosMennyiseg.Value * iDarab, Me, dLejaratiDatum, cLot) = DialogResult.OK Then
                        ReDim aLejaratatiDatum(0)
                        aLejaratatiDatum(0) = dLejaratiDatum
                        ReDim aLejaratatiDatumMennyiseg(0)
                        aLejaratatiDatumMennyiseg(0) = CSng(nud_PosMennyiseg.Value * iDarab)
                    Else
                        Dolgozom(Me, False)
                        txt_PosVonalkod.Focus()
                        txt_PosVonalkod.SelectAll()
                        Exit Sub
                    End If
                End If

            End If

            'Nyugta sor felvitele az adatbázisba
            Dim dNetto As Double = 0
            Dim dBrutto As Double = 0

            'ARKATEGORIASÍTÁS AKTÍV
            dNetto = TetelNettoEladasiEgysegaraBeallitasokSzerint(dtPt_v_t_tetel.Rows(0)("id"), tssl_UgyfelNeve.Tag, "HUF")
            'ARKATEGORIASÍTÁS AKTÍV

            If dtPt_t_penztargep.Rows(0)("pt_t_arkategoria_csoport_id") > 0 Then
                ' If the till has a price group and the item has a row in it, that row's net price
                ' replaces the customer-based price.
                Dim dtHiba As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_arkategoria_csoport " _
                                                          & "WHERE [pt_t_arkategoria_csoport_id]=" & dtPt_t_penztargep.Rows(0)("pt_t_arkategoria_csoport_id") & " " _
                                                          & "AND [pt_t_tetel_id]=" & dtPt_v_t_tetel.Rows(0)("id") & " " _
                                                          & "LIMIT 1")

                If dtHiba.Rows.Count = 1 Then
                    ' A zero price in the group row counts as not set, and the earlier price is
                    ' kept.
                    If Not Sval(dtHiba.Rows(0)("Eladási nettó egységár")) = 0 Then
                        dNetto = dtHiba.Rows(0)("Eladási nettó egységár")
                    End If
                End If
            End If

            ' Kedvezmeny is applied after the override, so group prices are discounted too.
            dNetto = Kedvezmeny(dNetto)
            dBrutto = Brutto(dNetto, dtPt_v_t_tetel.Rows(0)("ÁFA kulcs"))

            ' The check uses the full gross row value (gross unit × quantity × iDarab) against a
            ' fixed limit. On rejection the input text is kept.
            If dBrutto * nud_PosMennyiseg.Value * iDarab > 9999999 Then
                HibaBox("A tétel bruttó értéke túl magas!")
                Dolgozom(Me, False)
                Exit Sub
            End If

            ' Filled by SzerepelMarEzenNyugtan when an existing row is found to merge into, and
            ' used as the target of the UPDATE.
            Dim iNyugtaId As Integer = 0

            'A kedvezménykódos ár különbözetének kinyerése
            'Az eredeti eladási nettó egységár mínusz az új nettó egységár.
            Dim dNettoKulonbseg As Single = dtPt_v_t_tetel.Rows(0)("Eladási nettó egységár") - dNetto
            ' These are per-unit differences between the item's list net price and the final net
            ' price. For example, 1000 − 900 gives 100 net, and the gross value comes from the VAT
            ' rate.
            Dim dBruttoKulonbseg As Single = CSng(Brutto(dNettoKulonbseg, dtPt_v_t_tetel.Rows(0)("ÁFA kulcs")))
            'A kedvezménykódos ár különbözetének kinyerése vége

            'Lejárati dátum nélkül egy sor a teljes mennyiséggel.
            If IsNothing(aLejaratatiDatum) Then
                ' Without expiry tracking, or when no batch was allocated, a single entry holds
                ' the whole quantity. Its date is Date.MinValue, which marks it as having no
                ' expiry date.
                ReDim aLejaratatiDatum(0)
                aLejaratatiDatum(0) = Date.MinValue
                ReDim aLejaratatiDatumMennyiseg(0)
                aLejaratatiDatumMennyiseg(0) = CSng(nud_PosMennyiseg.Value * iDarab)
            End If

            'Ha az id-ja nem nulla, akkor update-et futtatok, ha nulla, akkor insert-es.
            For i As Integer = 0 To UBound(aLejaratatiDatum)

                ' A row is merged only for non-serial scans on tills that allow merging identical
                ' rows, and only when a matching draft row for the same item and date is found.
                If Not bKellGyariSzamotBepipalni _
                    And dtPt_t_penztargep.Rows(0)("Azonos sorok összevonása") _
                    And SzerepelMarEzenNyugtan(dtPt_v_t_tetel.Rows(0)("id"), iNyugtaId, aLejaratatiDatum(i)) Then
                    ' Quantity and values grow by this entry's share. The discount difference is
                    ' added once per merge, not multiplied by the quantity.
                    SQL.Sql2Execute("UPDATE pt_pzt_nyugta " _
                                    & "SET [Mennyiség]=[Mennyiség]+" & SqlSzam(aLejaratatiDatumMennyiseg(i)) & "," _
                                    & "[Bruttó érték]=[Bruttó érték]+" & SqlSzam(aLejaratatiDatumMennyiseg(i) * dBrutto) & "," _
                                    & "[Nettó érték]=[Nettó érték]+" & SqlSzam(aLejaratatiDatumMennyiseg(i) * dNetto) & "," _
                                    & "[Levont kedvezmény nettó]=[Levont kedvezmény nettó]+" & SqlSzam(dNettoKulonbseg) & "," _
                                    & "[Levont kedvezmény bruttó]=[Levont kedvezmény bruttó]+" & SqlSzam(dBruttoKulonbseg) & " " _
                                    & "WHERE id=" & iNyugtaId)
                Else

                    '=================================================================================================================================================================
                    'Ha van beállított és hozzá tartozó érvényes (nem üres) lejárati dátum, akkor a lejárati dátum is megadásra kerül a nyugta sor rögzítésekor.
                    '=================================================================================================================================================================
                    Dim ssLejaratatiDatum As String = ""
                    If BVal(dtPt_v_t_tetel.Rows(0)("Lejárati dátum kezelése")) Then
                        ' Date.MinValue has year 1, so placeholder entries insert no expiry date.
                        If aLejaratatiDatum(i).Year > 1 Then
                            ssLejaratatiDatum &= "[Lejárati dátum]='" & SQL.SqlDatum(aLejaratatiDatum(i), False, False) & "'" & ","
                        End If
                    End If
                    '=================================================================================================================================================================

                    Dim iUjSorId As Integer = 0
                    ' For serial scans the item's own barcode is stored and the scanned text
                    ' becomes the serial number. Purchase prices are converted from the item's
                    ' currency to the bookkeeping currency at the current time.
                    SQL.Sql2Execute("INSERT INTO pt_pzt_nyugta SET [pt_t_penztargep_id]=" & nPt_t_penztargep_id & "," _
                        & "[pt_t_raktarak_id]=" & nPt_t_raktarak_id & "," _
                                      & "[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," _
                                      & "[Nyugta sorszám]=''," _
                                      & "[Nyugta kelt]=NOW()," _
                                      & "[pt_t_tetel_id]=" & dtPt_v_t_tetel.Rows(0)("id") & "," _
                                      & "[Vonalkód]='" & IIf(bKellGyariSzamotBepipalni, SqlT(dtPt_v_t_tetel.Rows(0)("Vonalkód")), SqlT(txt_PosVonalkod.Text)) & "'," _
                                      & "[Gyári szám]='" & IIf(bKellGyariSzamotBepipalni, SqlT(txt_PosVonalkod.Text), "") & "'," _
                                      & ssLejaratatiDatum _
                                      & "[Tétel megnevezés]='" & SqlT(dtPt_v_t_tetel.Rows(0)("Megnevezés")) & "'," _
                                      & "[Bruttó egységár]=" & SqlSzam(dBrutto) & "," _
                                      & "[Bruttó érték]=" & SqlSzam(aLejaratatiDatumMennyiseg(i) * dBrutto) & "," _
                                      & "[Nettó egységár]=" & SqlSzam(dNetto) & "," _
                                      & "[Nettó érték]=" & SqlSzam(aLejaratatiDatumMennyiseg(i) * dNetto) & "," _
                                      & "[Mennyiség]=" & SqlSzam(aLejaratatiDatumMennyiseg(i)) & "," _
                                      & "[Mértékegység]='" & SqlT(dtPt_v_t_tetel.Rows(0)("Mértékegység")) & "'," _
                                      & "[pt_t_afakulcs_id]=" & dtPt_v_t_tetel.Rows(0)("pt_t_afakulcs_id") & "," _
                                      & "[ÁFA kulcs]=" & SqlSzam(dtPt_v_t_tetel.Rows(0)("ÁFA kulcs")) & "," _
                                      & "[ÁFA neve]='" & SqlT(dtPt_v_t_tetel.Rows(0)("ÁFA neve")) & "'," _
                                      & "[Levont kedvezmény nettó]=" & SqlSzam(dNettoKulonbseg) & "," _
                                      & "[Levont kedvezmény bruttó]=" & SqlSzam(dBruttoKulonbseg) & "," _
                                      & "[Beszerzési nettó egységár KV]=" & SqlSzam(AratszamolArfolyamon(dtPt_v_t_tetel.Rows(0)("Beszerzési nettó egységár"), dtPt_v_t_tetel.Rows(0)("Pénznem"), cKonyvvezetesPenznem, Now)) & "," _
                                      & "[Beszerzési bruttó egységár KV]=" & SqlSzam(AratszamolArfolyamon(dtPt_v_t_tetel.Rows(0)("Beszerzési bruttó egységár"), dtPt_v_t_tetel.Rows(0)("Pénznem"), cKonyvvezetesPenznem, Now)) & "," _
                                      & "[pt_t_ugyfel_id]=" & SqlSzam(tssl_UgyfelNeve.Tag) & "," _
                                      & "[tmp]=TRUE " _
                                      & "", False, iUjSorId)
                End If
            Next

            ' A negative quantity merged into a row can bring it to zero. All of this user's
            ' zero-quantity draft rows are then removed.
            If nud_PosMennyiseg.Value < 0 Then
                SQL.Sql2Execute("DELETE FROM pt_pzt_nyugta " _
                                & "WHERE [Nyugta sorszám]='' " _
                                & "AND [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & " " _
                                & "AND [Mennyiség]=0 " _
                                & "AND [tmp]=TRUE ")
            End If

            ' After a successful add the input is cleared and the quantity reset to 1, ready for
            ' the next scan.
            txt_PosVonalkod.Text = ""
            nud_PosMennyiseg.Value = 1

            FillGrid()

        End If

        ' This is reached both after a successful add and when the two-part or plain code paths
        ' finish without an earlier exit.
        Dolgozom(Me, False)
    End Sub

End Class
