' Applies stock movements to warehouse tables and keeps related document and order data in step.
' KeszletModosit changes one item's quantity in one warehouse, then carries the change into batch
' rows (expiry date and LOT number) and serial-number rows, and returns the new quantity. Every
' read and write in it chooses between the transaction calls and the direct calls by
' SQL.lTransactionActive, so a caller with an open transaction gets all the changes queued
' together. The other two routines write only through Add2Transaction.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Module pt_raktar
    ''' <summary>
    ''' Adds nMennyiseg to the stock; a negative value withdraws. The result is nMennyiseg itself
    ''' for a new stock row; otherwise it is the quantity read before the update plus nMennyiseg, so
    ''' 10 on hand and -3 gives 7. A date passed as Nothing arrives as Date.MinValue, whose Year is
    ''' 1. Below, that value and an empty LOT string both mean "not given". A shelf location counts
    ''' only when it is above zero.
    ''' </summary>
    Public Function KeszletModosit(ByVal nPt_t_raktarak_id As Integer, ByVal nPt_t_tetel_id As Integer, ByVal nMennyiseg As Single, Optional ByVal aGyariszamok() As String = Nothing, Optional ByVal dLejaratiDatum As Date = Nothing, Optional ByVal cLotSzam As String = "", Optional ByVal nPt_t_raktarak_polchely_id As Integer = -1, Optional ByVal nPt_t_ugyfel_id As Integer = -1) As Double
        Dim hDt As DataTable
        Dim dRetVal As Double
        Dim nPt_raktar_keszlet_id As Integer = 0
        Dim cSql As String

        ' Only the text before the first " (" is kept, so "A12 (5 pcs)" becomes "A12". A value
        ' without " (" splits into a single element, UBound is 0, and the value stays unchanged.
        Dim aLotSzam() As String = Split(cLotSzam, " (")
        If Not IsNothing(aLotSzam) Then
            If UBound(aLotSzam) > 0 Then
                cLotSzam = aLotSzam(0)
            End If
        End If

        ' Only the first stock row for the warehouse/item pair is read. Its id and its quantity
        ' before the change drive everything after this.
        If SQL.lTransactionActive Then
            hDt = SQL.Sql2DataTableTranzakcioban("SELECT [id],[Mennyiség] FROM pt_raktar_keszlet WHERE [pt_t_raktarak_id]=" & nPt_t_raktarak_id & " AND [pt_t_tetel_id]=" & nPt_t_tetel_id & " LIMIT 1")
        Else
            hDt = SQL.Sql2DataTable("SELECT [id],[Mennyiség] FROM pt_raktar_keszlet WHERE [pt_t_raktarak_id]=" & nPt_t_raktarak_id & " AND [pt_t_tetel_id]=" & nPt_t_tetel_id & " LIMIT 1")
        End If

        ' When no stock row exists yet, one is created with the movement as its quantity. It is
        ' then read back so that hDt holds the new row's id for the expiry-ordered withdrawal
        ' further down.
        If hDt.Rows.Count = 0 Then
            dRetVal = nMennyiseg
            cSql = "INSERT INTO pt_raktar_keszlet SET [pt_t_raktarak_id]=" & nPt_t_raktarak_id & "," &
              IIf(nPt_t_raktarak_polchely_id > 0, "[pt_t_raktarak_polchely_id]=" & nPt_t_raktarak_polchely_id & ",", "") &
              "[pt_t_tetel_id]=" & nPt_t_tetel_id & "," &
              "[Mennyiség]=" & SqlSzam(nMennyiseg)
            If SQL.lTransactionActive Then
                SQL.Add2Transaction(cSql, nPt_raktar_keszlet_id)

                hDt = SQL.Sql2DataTableTranzakcioban("SELECT [id],[Mennyiség] FROM pt_raktar_keszlet WHERE [pt_t_raktarak_id]=" & nPt_t_raktarak_id & " AND [pt_t_tetel_id]=" & nPt_t_tetel_id & " LIMIT 1")
            Else
                SQL.Sql2Execute(cSql, False, nPt_raktar_keszlet_id)

                hDt = SQL.Sql2DataTable("SELECT [id],[Mennyiség] FROM pt_raktar_keszlet WHERE [pt_t_raktarak_id]=" & nPt_t_raktarak_id & " AND [pt_t_tetel_id]=" & nPt_t_tetel_id & " LIMIT 1")

            End If
        Else
            ' For an existing row, this id keys the batch and serial-number rows below.
            nPt_raktar_keszlet_id = hDt.Rows(0).Item("id")

            ' The quantity is added inside SQL rather than written from the value read, and the
            ' last movement date is stamped. The shelf location is overwritten only when one above
            ' zero was passed.
            cSql = "UPDATE pt_raktar_keszlet SET " &
              IIf(nPt_t_raktarak_polchely_id > 0, "[pt_t_raktarak_polchely_id]=" & nPt_t_raktarak_polchely_id & ",", "") &
              "[Utolsó mozgás dátuma]=NOW()," &
              "[Mennyiség]=[Mennyiség]+" & SqlSzam(nMennyiseg) & " " &
              "WHERE [pt_t_raktarak_id]=" & nPt_t_raktarak_id & " " &
              "AND [pt_t_tetel_id]=" & nPt_t_tetel_id & " " &
              "LIMIT 1"
            If SQL.lTransactionActive Then
                SQL.Add2Transaction(cSql)
            Else
                SQL.Sql2Execute(cSql)
            End If

            If nMennyiseg > 0 And nPt_t_ugyfel_id > 0 Then
            End If

            ' Computed from the quantity read before the update, not re-read afterwards.
            dRetVal = hDt.Rows(0).Item("Mennyiség") + nMennyiseg
        End If
        ' Runs after the stock row is written and before any batch or serial rows, with the item
        ' id wrapped in a one-element array.
        Call TetelMennyisegBeallitasWeben({nPt_t_tetel_id})

        Dim hDTl As DataTable
        ' Finds one batch row of this stock row, narrowed by expiry date and by LOT only when each
        ' was given. With neither given, any batch row of the stock row can match.
        cSql = "SELECT * " &
              "FROM pt_raktar_keszlet_lejaratidatum " &
              "WHERE [pt_raktar_keszlet_id]=" & nPt_raktar_keszlet_id & " " &
              IIf(dLejaratiDatum.Year = 1, "", "AND [Lejárati dátum]='" & SQL.SqlDatum(dLejaratiDatum) & "' ") &
              IIf(cLotSzam = "", "", "AND [LOT szám]='" & SqlT(cLotSzam) & "' ") &
              "LIMIT 1"
        If SQL.lTransactionActive Then
            hDTl = SQL.Sql2DataTableTranzakcioban(cSql)
        Else
            hDTl = SQL.Sql2DataTable(cSql)
        End If

        ' Batch path, taken when a date or a LOT was given and the quantity is not zero. Untagged
        ' or zero movements fall to the else branch.
        If (dLejaratiDatum.Year <> 1 Or cLotSzam <> "") And Not (nMennyiseg = 0) Then
            If nMennyiseg > 0 Then
                ' An intake with no matching batch creates a batch carrying only the fields that
                ' were given. If a batch matches, only its quantity grows.
                If hDTl.Rows.Count = 0 Then
                    cSql = "INSERT INTO pt_raktar_keszlet_lejaratidatum SET " &
                  "[pt_raktar_keszlet_id]=" & nPt_raktar_keszlet_id & "," &
                  "[Mennyiség]=" & SqlSzam(nMennyiseg) & " " &
                  IIf(dLejaratiDatum.Year = 1, "", ",[Lejárati dátum]='" & SQL.SqlDatum(dLejaratiDatum) & "' ") &
                  IIf(cLotSzam = "", "", ",[LOT szám]='" & SqlT(cLotSzam) & "' ")
                Else
                    cSql = "UPDATE pt_raktar_keszlet_lejaratidatum SET " &
                  "[Mennyiség]=[Mennyiség]+" & SqlSzam(nMennyiseg) & " WHERE [id]=" & hDTl.Rows(0).Item("id") & " "
                End If

                If SQL.lTransactionActive Then
                    SQL.Add2Transaction(cSql)
                Else
                    SQL.Sql2Execute(cSql)
                End If
            Else
                ' A withdrawal with no matching batch leaves the batch rows alone. A matching
                ' batch is reduced by the absolute amount and removed once it is at or below zero,
                ' so 4 on hand minus 4 deletes it.
                If hDTl.Rows.Count > 0 Then
                    cSql = "UPDATE pt_raktar_keszlet_lejaratidatum SET [Mennyiség]=[Mennyiség]-" & SqlSzam(Math.Abs(nMennyiseg)) & " WHERE [id]=" & hDTl.Rows(0).Item("id") & " "
                    If SQL.lTransactionActive Then
                        SQL.Add2Transaction(cSql)
                    Else
                        SQL.Sql2Execute(cSql)
                    End If

                    cSql = "DELETE FROM pt_raktar_keszlet_lejaratidatum WHERE [id]=" & hDTl.Rows(0).Item("id") & " " &
                      "AND [Mennyiség]<=0 "
                    If SQL.lTransactionActive Then
                        SQL.Add2Transaction(cSql)
                    Else
                        SQL.Sql2Execute(cSql)
                    End If
                End If
            End If
        Else
            ' Untagged movements touch batch rows only when module 40 is present. An intake adds
            ' to whichever batch row the lookup found, and no batch is created when none exists.
            If VanIlyenModul(40) Then
                If nMennyiseg > 0 Then
                    If hDTl.Rows.Count > 0 Then
                        cSql = "UPDATE pt_raktar_keszlet_lejaratidatum SET [Mennyiség]=[Mennyiség]+" & SqlSzam(Math.Abs(nMennyiseg)) & " WHERE [id]=" & hDTl.Rows(0).Item("id") & " "
                        If SQL.lTransactionActive Then
                            SQL.Add2Transaction(cSql)
                        Else
                            SQL.Sql2Execute(cSql)
                        End If

                        cSql = "DELETE FROM pt_raktar_keszlet_lejaratidatum WHERE [id]=" & hDTl.Rows(0).Item("id") & " " &
                          "AND [Mennyiség]<=0 "
                        If SQL.lTransactionActive Then
                            SQL.Add2Transaction(cSql)
                        Else
                            SQL.Sql2Execute(cSql)
                        End If
                    End If
                Else
                    ' The amount still to be taken out of batches, kept as a positive number.
                    Dim dMennyisegLejaratTorlsre As Single = Math.Abs(nMennyiseg)
                    Dim hDTtetel As DataTable
                    If SQL.lTransactionActive Then
                        hDTtetel = SQL.Sql2DataTableTranzakcioban("SELECT [Lejárati dátum kezelése] FROM pt_t_tetel WHERE [id]=" & nPt_t_tetel_id & " LIMIT 1")
                    Else
                        hDTtetel = SQL.Sql2DataTable("SELECT [Lejárati dátum kezelése] FROM pt_t_tetel WHERE [id]=" & nPt_t_tetel_id & " LIMIT 1")
                    End If
                    ' A missing item record raises an error before any batch row is changed.
                    If hDTtetel.Rows.Count = 0 Then
                        Err.Raise(1, , x("Bizonylat nem rögzíthető, mert a tétel nem található a tételtörzsben. Lehetséges, hogy időközben törölték? Tétel ID=" & nPt_t_tetel_id))
                        dRetVal = 0
                        Return dRetVal
                    End If

                    ' Only items flagged for expiry handling are drawn down batch by batch. For
                    ' other items the batch rows stay as they are.
                    If BVal(hDTtetel.Rows(0).Item("Lejárati dátum kezelése")) Then
                        ' Batches are read in expiry order, so the earliest-expiring stock is
                        ' consumed first.
                        cSql = "SELECT * " &
                                "FROM pt_raktar_keszlet_lejaratidatum " &
                                "WHERE [pt_raktar_keszlet_id]=" & hDt.Rows(0).Item("id") & " " &
                                "ORDER BY [Lejárati dátum]"
                        If SQL.lTransactionActive Then
                            hDTl = SQL.Sql2DataTableTranzakcioban(cSql)
                        Else
                            hDTl = SQL.Sql2DataTable(cSql)
                        End If

                        ' Each batch gives up at most its own quantity. For example, with batches
                        ' of 5 and 8 and a withdrawal of 7, the first goes from 5 to 0 (2 left)
                        ' and the second from 8 to 6 (0 left), which ends the loop. If the batches
                        ' hold less than the amount, the loop ends with a remainder that no batch
                        ' absorbs.
                        For i = 0 To hDTl.Rows.Count - 1
                            Dim dLejartMennyiseg As Single = Math.Min(hDTl.Rows(i).Item("Mennyiség"), dMennyisegLejaratTorlsre)
                            Dim cSqliLejart As String = "UPDATE pt_raktar_keszlet_lejaratidatum SET [Mennyiség]=[Mennyiség]-" & SqlSzam(dLejartMennyiseg) & " " &
                              "WHERE [id]=" & hDTl.Rows(i).Item("id")
                            dMennyisegLejaratTorlsre -= dLejartMennyiseg

                            If SQL.lTransactionActive Then
                                SQL.Add2Transaction(cSqliLejart)
                            Else
                                SQL.Sql2Execute(cSqliLejart)
                            End If

                            If dMennyisegLejaratTorlsre = 0 Then Exit For
                        Next

                        ' Removes every emptied batch of this stock row in one statement, such as
                        ' the batch left at 0 in the example above.
                        cSql = "DELETE FROM pt_raktar_keszlet_lejaratidatum " &
                                "WHERE [pt_raktar_keszlet_id]=" & hDt.Rows(0).Item("id") & " " &
                                "AND [Mennyiség]<=0"

                        If SQL.lTransactionActive Then
                            SQL.Add2Transaction(cSql)
                        Else
                            SQL.Sql2Execute(cSql)
                        End If
                    End If
                End If
            End If
        End If

        ' Serial numbers are handled only when all four hold: lGyariszamFunkciokMehetnek is set,
        ' module 40 is present, the serial-number setting is on, and an array was passed.
        If lGyariszamFunkciokMehetnek And VanIlyenModul(40) And EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata", "") And Not IsNothing(aGyariszamok) Then

            For i = 0 To UBound(aGyariszamok)
                ' An intake inserts one serial row per entry. A withdrawal deletes one matching
                ' row per entry, so a duplicated serial loses one row per occurrence in the array.
                If nMennyiseg > 0 Then
                    cSql = "INSERT INTO pt_raktar_keszlet_gyariszam SET [pt_raktar_keszlet_id]=" & nPt_raktar_keszlet_id & ",[Gyári szám]='" & SqlT(aGyariszamok(i)) & "'"
                Else
                    cSql = "DELETE FROM pt_raktar_keszlet_gyariszam WHERE [pt_raktar_keszlet_id]=" & nPt_raktar_keszlet_id & " AND [Gyári szám]='" & SqlT(aGyariszamok(i)) & "' LIMIT 1"
                End If

                If SQL.lTransactionActive Then
                    SQL.Add2Transaction(cSql)
                Else
                    SQL.Sql2Execute(cSql)
                End If
            Next
        End If

        KeszletModosit = dRetVal
    End Function

    ''' <summary>
    ''' Recomputes a movement document header's net, VAT and gross totals as the sums of its line
    ''' values. The KV totals are those sums multiplied by the header's own [Árfolyam] column. The
    ''' sums are read with a direct query, while the header update is queued with Add2Transaction.
    ''' </summary>
    Public Sub BizonylatFejlecErtekekUjraszamolasa(ByVal nPt_raktar_mozgas_fej_id As Integer)
        Dim hDt As DataTable
        Dim cSQL As String

        hDt = SQL.Sql2DataTable("SELECT SUM([Tétel nettó érték]) AS [Tétel nettó érték]," &
                                "SUM([Tétel bruttó érték]) AS [Tétel bruttó érték]," &
                                "SUM([Tétel ÁFA érték]) AS [Tétel ÁFA érték] " &
                                "FROM pt_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id)
        cSQL = "UPDATE pt_raktar_mozgas_fej " &
               "SET [Bizonylat nettó érték]=" & SqlSzam(hDt.Rows(0).Item("Tétel nettó érték")) & "," &
               "[Bizonylat ÁFA érték]=" & SqlSzam(hDt.Rows(0).Item("Tétel ÁFA érték")) & "," &
               "[Bizonylat bruttó érték]=" & SqlSzam(hDt.Rows(0).Item("Tétel bruttó érték")) & "," &
               "[Bizonylat nettó érték KV]=" & SqlSzam(hDt.Rows(0).Item("Tétel nettó érték")) & "*[Árfolyam]," &
               "[Bizonylat bruttó érték KV]=" & SqlSzam(hDt.Rows(0).Item("Tétel bruttó érték")) & "*[Árfolyam] " &
               "WHERE [id]=" & nPt_raktar_mozgas_fej_id & " "
        SQL.Add2Transaction(cSQL)
    End Sub

    ''' <summary>
    ''' Returns the procurement group code of an ordered item, assigning one if it has none. An
    ''' existing code is returned with no write. Otherwise the code of another row with the same
    ''' client, the same vehicle and the same day is reused, so those rows share one code. Failing
    ''' that, a fresh code is drawn at random.
    ''' </summary>
    Public Function BeszerzesiCsoportkodFeltoltese(ByVal nPt_r_rendelesre_feladott_tetelek_id As Integer) As String
        Dim cBeszerzesiCsoportkod As String = ""

        Dim hDt As DataTable

        hDt = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_r_rendelesre_feladott_tetelek WHERE [id]=" & nPt_r_rendelesre_feladott_tetelek_id & " LIMIT 1")
        With hDt.Rows(0)
            If Strim(.Item("Beszerzési csoport kód"), "") <> "" Then Return Strim(.Item("Beszerzési csoport kód"), "")

            Dim hDT2 As DataTable
            ' The day is compared as yyyy.MM.dd text on both sides, so the time of day is ignored.
            hDT2 = SQL.Sql2DataTableTranzakcioban("SELECT * " &
                                                   "FROM pt_r_rendelesre_feladott_tetelek " &
                                                   "WHERE [pt_t_ugyfel_id]=" & .Item("pt_t_ugyfel_id") & " " &
                                                   "AND TO_CHAR([Kelt],'YYYY.MM.DD')='" & Format(.Item("Kelt"), "yyyy.MM.dd") & "' " &
                                                   "AND [pt_t_jarmu_id]=" & .Item("pt_t_jarmu_id") & " " &
                                                   "AND [id]<>" & nPt_r_rendelesre_feladott_tetelek_id & " " &
                                                   "AND TRIM([Beszerzési csoport kód])<>'' " &
                                                   "LIMIT 1")
            If hDT2.Rows.Count = 0 Then
                Dim hDT3 As DataTable
                cBeszerzesiCsoportkod = ""
                ' Draws values from VeletlenSzam between 100000 and 999999 until one appears in no
                ' row, checking each attempt inside the transaction.
                Do While cBeszerzesiCsoportkod = ""
                    Dim nBeszerzeszi_csop_kod As Integer = VeletlenSzam(100000, 999999)
                    cBeszerzesiCsoportkod = nBeszerzeszi_csop_kod.ToString
                    hDT3 = SQL.Sql2DataTableTranzakcioban("SELECT id FROM pt_r_rendelesre_feladott_tetelek WHERE [Beszerzési csoport kód]='" & cBeszerzesiCsoportkod & "' LIMIT 1")
                    If hDT3.Rows.Count = 1 Then cBeszerzesiCsoportkod = ""
                Loop
            Else
                cBeszerzesiCsoportkod = Strim(hDT2.Rows(0).Item("Beszerzési csoport kód"), "")
            End If

            ' Queued both for a code copied from another row and for a newly drawn one.
            Call SQL.Add2Transaction("UPDATE pt_r_rendelesre_feladott_tetelek SET [Beszerzési csoport kód]='" & SqlT(cBeszerzesiCsoportkod) & "' WHERE [id]=" & nPt_r_rendelesre_feladott_tetelek_id)
        End With

        Return cBeszerzesiCsoportkod
    End Function
End Module
