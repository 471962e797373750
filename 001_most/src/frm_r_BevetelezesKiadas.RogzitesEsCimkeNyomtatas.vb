' Posts a stock-movement document to inventory and prints barcode labels for its lines.
' BizonylatRogzitese opens one transaction and reads the lines of the header
' nPt_raktar_mozgas_fej_id. For each line it changes stock in the warehouses picked by the checked
' radio button (supplier receipt, own-warehouse transfer or receipt from a document), updates
' average prices and queues line and order updates. It then numbers and finalizes the header,
' commits and closes frmDolg. VonalkodCimkekNyomtatasa_Do reads the lines of the same header that
' need labels and hands item ids and label counts to the printer as parallel arrays. Both methods
' share the form fields nPt_raktar_mozgas_fej_id and aGyariszamMozgatott.
Partial Public Class frm_r_BevetelezesKiadas
    Inherits System.Windows.Forms.Form

    Public Sub BizonylatRogzitese()
        ' Nothing assigned to a DateTime is DateTime.MinValue, and that value is passed on as the
        ' expiry date whenever the column is NULL.
        Dim dtLejaratiDatum As DateTime = Nothing
        ' The transaction is labelled with the tooltip text of the posting button, and every
        ' Add2Transaction statement below is queued into it until EndTransaction.
        Call pt.SQL.BeginTransaction(Me.ToolTip1.GetToolTip(Me.cmd_MozgasRogzitese))
        ' Lines come back ordered by id, so stock changes are applied in insertion order; the id
        ' column is later used to update each line.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Mennyiség],[pt_t_tetel_id],[Tétel megnevezés],[Tétel nettó egységár],[Lejárati dátum],[LOT szám],[pt_x_raktar_mozgas_muvelet_tipusa_id],[id] " & _
                                                   "FROM pt_raktar_mozgas_tetel " & _
                                                   "WHERE [pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & " " & _
                                                   "ORDER BY [id]")
        Dim dKeszletUj As Double = 0
        For h As Integer = 0 To dt.Rows.Count - 1
            If IsDBNull(dt.Rows(h)("Lejárati dátum")) Then
                dtLejaratiDatum = Nothing
            Else
                dtLejaratiDatum = dt.Rows(h)("Lejárati dátum")
            End If


            ' The reset matters because some branches change stock without capturing the result.
            ' For example, a Szetbontas line of +3 goes into the partner warehouse through Call,
            ' so 0 is written to [Új készlet] for it.
            dKeszletUj = 0

            ' Serial numbers are only loaded when the setting is on; otherwise the shared array is
            ' cleared so the previous line's serials are not reused.
            If CBool(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata")) Then
                Dim dt_Gyariszamok As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_raktar_mozgas_tetel_gyariszam " & _
                                                     "WHERE [pt_raktar_mozgas_tetel_id]=" & dt.Rows(h)("id") & " " & _
                                                     "AND [Gyári szám]<>'' ")
                Dim ii As Integer
                If dt_Gyariszamok.Rows.Count > 0 Then
                    ' The array holds only this line's non-empty serial numbers; with none it
                    ' becomes Nothing rather than an empty array.
                    ReDim aGyariszamMozgatott(dt_Gyariszamok.Rows.Count - 1)
                    For ii = 0 To dt_Gyariszamok.Rows.Count - 1
                        aGyariszamMozgatott(ii) = dt_Gyariszamok.Rows(ii)("Gyári szám")
                    Next
                Else
                    aGyariszamMozgatott = Nothing

                End If
            Else
                aGyariszamMozgatott = Nothing
            End If

            ' The three radio branches are independent If blocks, each choosing its own source and
            ' target warehouses.
            If rdo_Beszallito.Checked Then
                nPt_t_raktarak_id_alap = cmb_CelRaktar.SelectedValue

                ' A supplier receipt adds the signed quantity to the target warehouse and keeps
                ' the returned stock for [Új készlet].
                dKeszletUj = pt_raktar.KeszletModosit(nPt_t_raktarak_id_alap,
                                                      dt.Rows(h)("pt_t_tetel_id"),
                                                      dt.Rows(h)("Mennyiség"),
                                                      aGyariszamMozgatott,
                                                      dtLejaratiDatum,
                                                      pt.Strim(dt.Rows(h)("LOT szám"), "", False))


                ' Only incoming quantities feed the average price, with the unit price converted
                ' by the bookkeeping rate: 10 at rate 400 gives 4000.
                If pt.Sval(dt.Rows(h)("Mennyiség")) > 0 Then
                    pt_raktar.CsusztatottNettoBeszerzesiAtlagarFrissitese(dt.Rows(h)("id"), nPt_t_raktarak_id_alap, CDec(dt.Rows(h)("Tétel nettó egységár")) * CDec(Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamOda))
                End If

            End If

            If rdo_SajatRaktar.Checked Then

                nPt_t_raktarak_id_alap = usrcmb_Forras.SelectedValue
                nPt_t_raktarak_id_partner = cmb_CelRaktar.SelectedValue

                ' -1 means no price was recorded, so the partner-side price update below is
                ' skipped unless a Normal line with positive quantity produced a value of 0 or
                ' more.
                Dim dFutosuly As Decimal = -1

                Select Case dt.Rows(h)("pt_x_raktar_mozgas_muvelet_tipusa_id")
                    Case pt_x_raktar_mozgas_muvelet_tipusa.Normal
                        If pt.Sval(dt.Rows(h)("Mennyiség")) > 0 Then
                            ' The outgoing price for the source warehouse is recorded before the
                            ' stock is reduced, and its result is reused when the partner
                            ' warehouse is credited.
                            dFutosuly = pt_raktar.CsusztatottNettoBeszerzesiAtlagarRaktarkoziKiadasRogzitese(dt.Rows(h)("id"), nPt_t_raktarak_id_alap)
                        End If

                        'RaktárKi
                        dKeszletUj = pt_raktar.KeszletModosit(nPt_t_raktarak_id_alap,
                                                      dt.Rows(h)("pt_t_tetel_id"), dt.Rows(h)("Mennyiség") * -1,
                                                      aGyariszamMozgatott,
                                                      dtLejaratiDatum,
                                                      pt.Strim(dt.Rows(h)("LOT szám"), "", False))

                    ' For a split, the sign picks the direction: a negative quantity is taken out
                    ' of the source as it stands, and a positive one goes into the partner
                    ' warehouse.
                    Case pt_x_raktar_mozgas_muvelet_tipusa.Szetbontas
                        '----- ez itt nem jó módszer, az értéktovábbadási jegyzőkönyv azt is jelenti hogy pl kikerül raktárból értékesítési  nettó áron, de az átvevő raktár szállítói nettó árral veszi be....

                        'RaktárKi
                        If dt.Rows(h)("Mennyiség") < 0 Then
                            dKeszletUj = pt_raktar.KeszletModosit(nPt_t_raktarak_id_alap,
                                                      dt.Rows(h)("pt_t_tetel_id"),
                                                     dt.Rows(h)("Mennyiség"),
                                                      aGyariszamMozgatott,
                                                      dtLejaratiDatum,
                                                      pt.Strim(dt.Rows(h)("LOT szám"), "", False))
                        Else
                            'RaktárBe
                            Call pt_raktar.KeszletModosit(nPt_t_raktarak_id_partner,
                                                      dt.Rows(h)("pt_t_tetel_id"),
                                                     dt.Rows(h)("Mennyiség"),
                                                      aGyariszamMozgatott,
                                                      dtLejaratiDatum,
                                                      pt.Strim(dt.Rows(h)("LOT szám"), "", False))
                        End If

                    ' An assembly line changes no stock here, and the check below leaves its [Új
                    ' készlet] unwritten.
                    Case pt_x_raktar_mozgas_muvelet_tipusa.Osszeallitas
                        '----- ez itt nem jó módszer, az értéktovábbadási jegyzőkönyv azt is jelenti hogy pl kikerül raktárból értékesítési  nettó áron, de az átvevő raktár szállítói nettó árral veszi be....

                End Select

                ' Normal transfers credit the target warehouse at once only when this setting is
                ' on; otherwise the goods are just removed from the source.
                If dt.Rows(h)("pt_x_raktar_mozgas_muvelet_tipusa_id") = pt_x_raktar_mozgas_muvelet_tipusa.Normal Then
                    If CBool(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_RaktarKoziMozgasnalAzonaliKeszletTerheles")) Then
                        'RaktárBe
                        Call pt_raktar.KeszletModosit(nPt_t_raktarak_id_partner,
                                                       dt.Rows(h)("pt_t_tetel_id"),
                                                       dt.Rows(h)("Mennyiség"),
                                                       aGyariszamMozgatott,
                                                       dtLejaratiDatum,
                                                       pt.Strim(dt.Rows(h)("LOT szám"), "", False))


                        If dFutosuly >= 0 Then
                            Call pt_raktar.CsusztatottNettoBeszerzesiAtlagarFrissitese(dt.Rows(h)("id"), nPt_t_raktarak_id_partner, dFutosuly)
                        End If

                        ' This is queued once per qualifying line, with the same values each time.
                        ' It matches because the header still has tmp=TRUE until the final header
                        ' update later in the queue.
                        SQL.Add2Transaction("UPDATE pt_raktar_mozgas_fej " &
                                 "SET [Célraktár bevételezte]=TRUE," &
                                 "[Bizonylat nélküli alap pt_t_raktarak_id]=" & cmb_CelRaktar.SelectedValue & " " &
                                 "WHERE [id]=" & nPt_raktar_mozgas_fej_id & " " &
                                 "AND [tmp]=TRUE")

                    End If
                End If

            End If

            ' When receiving from a document, the source combo holds the id of an earlier movement
            ' header, not a warehouse.
            If rdo_Bizonylatrol.Checked Then

                nPt_t_raktarak_id_alap = cmb_CelRaktar.SelectedValue

                'RaktárBe
                dKeszletUj = pt_raktar.KeszletModosit(cmb_CelRaktar.SelectedValue,
                                                   dt.Rows(h)("pt_t_tetel_id"),
                                                   dt.Rows(h)("Mennyiség"),
                                                   aGyariszamMozgatott,
                                                   dtLejaratiDatum,
                                                   pt.Strim(dt.Rows(h)("LOT szám"), "", False))

                ' That source header is marked as received only if it is already finalized
                ' (tmp=FALSE).
                SQL.Add2Transaction("UPDATE pt_raktar_mozgas_fej " &
                                     "SET [Célraktár bevételezte]=TRUE " &
                                     "WHERE [id]=" & usrcmb_Forras.SelectedValue & " " &
                                     "AND [tmp]=FALSE")

                If pt.Sval(dt.Rows(h)("Mennyiség")) > 0 Then
                    ' A negative result means no outgoing price was found for the item, so the
                    ' target warehouse's average price is left alone.
                    Dim ertek As Decimal = pt_raktar.CsusztatottNettoBeszerzesiAtlagarRaktarkoziKiadasLekerdezese(usrcmb_Forras.SelectedValue, dt.Rows(h)("pt_t_tetel_id"), nPt_t_raktarak_id_partner)

                    If ertek >= 0 Then
                        pt_raktar.CsusztatottNettoBeszerzesiAtlagarFrissitese(dt.Rows(h)("id"), nPt_t_raktarak_id_alap, ertek)
                    End If
                End If


            End If


            ' [Új készlet] is stored only for Normal and Szetbontas lines, and gets 0 when the
            ' branch did not capture the new stock.
            If dt.Rows(h)("pt_x_raktar_mozgas_muvelet_tipusa_id") = pt_x_raktar_mozgas_muvelet_tipusa.Normal Or dt.Rows(h)("pt_x_raktar_mozgas_muvelet_tipusa_id") = pt_x_raktar_mozgas_muvelet_tipusa.Szetbontas Then
                SQL.Add2Transaction("UPDATE pt_raktar_mozgas_tetel " & _
                                     "SET [Új készlet]=" & pt.SqlSzam(dKeszletUj) & " " & _
                                     "WHERE [id]=" & dt.Rows(h)("id"))
            End If

            ' A supplier receipt fills open outgoing orders for the same item, oldest id first.
            If rdo_Beszallito.Checked Then
                frmDolg.Kiir("Kimenő rendelések aktualizálása...")
                Dim dt_kimenorendeles As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_r_rendelesre_feladott_tetelek " & _
                                                     "WHERE [pt_t_tetel_id]=" & dt.Rows(h)("pt_t_tetel_id") & " " & _
                                                     "AND [Beérkezett mennyiség]<[Mennyiség] " & _
                                                     "ORDER BY [id]")
                Dim i As Integer
                Dim nMennyuseg As Double = dt.Rows(h)("Mennyiség")
                Dim dReszmennyiseg As Double
                For i = 0 To dt_kimenorendeles.Rows.Count - 1
                    ' Each order gets the smaller of its open amount and what is left. Receiving
                    ' 10 against open 4 and 8 gives 4, then 6, then stops. A negative quantity of
                    ' -2 subtracts 2 from the first open order and stops.
                    dReszmennyiseg = Math.Min(CDbl(dt_kimenorendeles.Rows(i)("Mennyiség") - dt_kimenorendeles.Rows(i)("Beérkezett mennyiség")), nMennyuseg)
                    SQL.Add2Transaction("UPDATE pt_r_rendelesre_feladott_tetelek " &
                                     "SET [Beérkezett mennyiség]=[Beérkezett mennyiség]+" & pt.SqlSzam(dReszmennyiseg) & "," &
                                     "[Utolsó beérkezés dátuma]='" & pt.SQL.SqlDatum(Now) & "'," &
                                     "[Utolsó beérkezés pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & " " &
                                     "WHERE [id]=" & dt_kimenorendeles.Rows(i)("id") & " " &
                                     "LIMIT 1")
                    nMennyuseg -= dReszmennyiseg
                    ' Once the received quantity is used up, the remaining orders are not touched.
                    If nMennyuseg <= 0 Then
                        Exit For
                    End If
                Next
            End If
        Next

        'Bizonylatszám lekérdezése
        Dim ErvenyessegKezdete As String
        ' The value left here after the number lookup is written unquoted into [Sorszám]. It stays
        ' 0 when no radio button is checked.
        ErvenyessegKezdete = 0
        cSorszam = ""
        If rdo_SajatRaktar.Checked Then
            ' Transfers draw their number from the source warehouse's series; receipts use the
            ' target warehouse's.
            cSorszam = KovetkezoRaktarBizonylatSorszama(usrcmb_Forras.SelectedValue, dtp_Kelt.Value, ErvenyessegKezdete)
        End If
        If rdo_Beszallito.Checked Then
            cSorszam = KovetkezoRaktarBizonylatSorszama(cmb_CelRaktar.SelectedValue, dtp_Kelt.Value, ErvenyessegKezdete)
        End If
        If rdo_Bizonylatrol.Checked Then

            cSorszam = KovetkezoRaktarBizonylatSorszama(cmb_CelRaktar.SelectedValue, dtp_Kelt.Value, ErvenyessegKezdete)
        End If

        'Fej frissítése
        dtSUM = SQL.Sql2DataTable("SELECT SUM([Tétel nettó érték]),SUM([Tétel bruttó érték]) FROM pt_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id)
        ' The header leaves its temporary state with totals summed from its lines, and VAT is
        ' derived as gross minus net: net 1000 and gross 1270 give 270.
        Dim cSQL As String = ""
        cSQL = cSQL & "UPDATE pt_raktar_mozgas_fej "
        cSQL = cSQL & "SET [tmp]=FALSE,"
        cSQL = cSQL & "[Sorszám]=" & ErvenyessegKezdete & ","
        cSQL = cSQL & "[Bizonylat sorszáma]='" & cSorszam & "',"
        cSQL = cSQL & "[Árfolyam]=" & pt.SqlSzam(Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamOda) & ","
        cSQL = cSQL & "[Bizonylat nettó érték]=" & pt.SqlSzam(pt.Sval(dtSUM.Rows(0)(0))) & ","
        cSQL = cSQL & "[Bizonylat bruttó érték]=" & pt.SqlSzam(pt.Sval(dtSUM.Rows(0)(1))) & ","
        cSQL = cSQL & "[Bizonylat ÁFA érték]=" & pt.SqlSzam(pt.Sval(dtSUM.Rows(0)(1)) - pt.Sval(dtSUM.Rows(0)(0))) & ","
        cSQL = cSQL & "[Pénznem KV]='" & pt.drPt_t_cegadatok("Könyvvezetés pénznem") & "',"
        cSQL = cSQL & "[Könyvvezetés árfolyam]=" & pt.SqlSzam(Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamOda) & " "
        cSQL = cSQL & "WHERE [id]=" & nPt_raktar_mozgas_fej_id & " "
        ' The tmp=TRUE guard keeps an already finalized header from being renumbered or
        ' overwritten.
        cSQL = cSQL & "AND [tmp]=TRUE"
        SQL.Add2Transaction(cSQL)


        'Csak beszállító átvétele állít be átlagos beszerzési árat!
        If rdo_Beszallito.Checked Then
            'Ha beszállítói bizonylat lett rögzítve, akkor az átlagos beszerzési ár módosítása.
            frmDolg.Kiir("Átlagos beszerzési ár számol...")
            ' After the stock and price changes above are queued, the current average purchase
            ' price is read through the transaction-aware query. The LEFT JOIN keeps lines whose
            ' item has no average.
            Dim dtVisszairtTetelek As DataTable = SQL.Sql2DataTableTranzakcioban(
            "SELECT " &
            "pt_raktar_mozgas_tetel.[id]," &
            "pt_raktar_mozgas_tetel.[pt_t_tetel_id]," &
            "pt_v_t_tetel_atlagos_beszerzesiar.[Átlagos beszerzési nettó ár KV] " &
            "FROM pt_raktar_mozgas_tetel " &
            "LEFT JOIN pt_v_t_tetel_atlagos_beszerzesiar ON pt_v_t_tetel_atlagos_beszerzesiar.pt_t_tetel_id=pt_raktar_mozgas_tetel.pt_t_tetel_id " &
            "WHERE pt_raktar_mozgas_tetel.pt_raktar_mozgas_fej_id=" & nPt_raktar_mozgas_fej_id & " ")
            Dim n As Integer
            For n = 0 To dtVisszairtTetelek.Rows.Count - 1
                ' Each line gets a snapshot of its item's average purchase price in the
                ' bookkeeping currency.
                Call pt.SQL.Add2Transaction(
                    "UPDATE pt_raktar_mozgas_tetel " &
                    "SET [Átlagos beszerzési nettó ár KV]=" & pt.SqlSzam(dtVisszairtTetelek.Rows(n)("Átlagos beszerzési nettó ár KV")) & " " &
                    "WHERE [id]=" & dtVisszairtTetelek.Rows(n)("id")
                )
            Next
            ' The chosen supplier becomes the item's default supplier only where none is set (0).
            For n = 0 To dtVisszairtTetelek.Rows.Count - 1
                Call pt.SQL.Add2Transaction(
                    "UPDATE pt_t_tetel " &
                    "SET [Alapértelmezett beszállító pt_t_ugyfel_id]=" & usrcmb_Forras.SelectedValue & " " &
                    "WHERE [id]=" & dt.Rows(n)("pt_t_tetel_id") & " " &
                    "AND [Alapértelmezett beszállító pt_t_ugyfel_id]=0"
                )
            Next
        End If

        ' Shelf locations are filled in for the header's lines as part of the same transaction.
        pt_raktar.RaktarMozgasTetel_RaktarakPolchelyId_Feltoltese(nPt_raktar_mozgas_fej_id)

        ' The commit result is not acted on, and the progress form is closed either way.
        If pt.SQL.EndTransaction Then
        End If

        frmDolg.Close()
    End Sub

    Private Sub VonalkodCimkekNyomtatasa_Do()
        Dim aPt_t_tetel_id() As Integer = Nothing
        Dim aCimkeszam() As Integer = Nothing

        ' Only lines with a positive label count that are not services are printed, in id order.
        ' The result is kept in a form field.
        dtPt_raktar_mozgas_tetel_cimkenyomtatashoz = SQL.Sql2DataTable("SELECT * FROM pt_v_raktar_mozgas_tetel " &
                                                                       "WHERE pt_raktar_mozgas_fej_id=" & nPt_raktar_mozgas_fej_id & " " &
                                                                       "AND [Nyomtatandó címkék száma] > 0 " &
                                                                       "AND [Szolgáltatás]=FALSE " &
                                                                       "ORDER BY [id]")

        ' With no qualifying lines both arrays stay Nothing and the printer is never called.
        If dtPt_raktar_mozgas_tetel_cimkenyomtatashoz.Rows.Count > 0 Then
            ReDim aPt_t_tetel_id(dtPt_raktar_mozgas_tetel_cimkenyomtatashoz.Rows.Count - 1)
            ReDim aCimkeszam(dtPt_raktar_mozgas_tetel_cimkenyomtatashoz.Rows.Count - 1)

            For Each row As DataRow In dtPt_raktar_mozgas_tetel_cimkenyomtatashoz.Rows
                ' IndexOf puts both values at the row's position, so the arrays stay aligned: row
                ' 0 with item 15 and 3 labels gives 15 and 3 at index 0.
                aPt_t_tetel_id(dtPt_raktar_mozgas_tetel_cimkenyomtatashoz.Rows.IndexOf(row)) = row("pt_t_tetel_id")
                aCimkeszam(dtPt_raktar_mozgas_tetel_cimkenyomtatashoz.Rows.IndexOf(row)) = row("Nyomtatandó címkék száma")
            Next

            pt_vonalkod.TermekCimkenyomtatas2018(aPt_t_tetel_id, aCimkeszam)
        End If
    End Sub
End Class
