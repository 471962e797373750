' Keeps generated line items of the document header in nPt_m_bizonylat_fej_id in step with its
' ordinary lines, and fills the language columns of every line. DRS_TetelLetrehozasaHaKell groups
' the header's lines by bottle type. It inserts or updates one line per group at the reserved
' Sorrend 99999, then deletes the 99999 lines of types no longer present. IFA_TetelLetrehozasa
' deletes the lines marked 'IFA' and appends one fresh line per levy group after the current
' highest Sorrend. All four methods work on the database through SQL, share the header id field
' and read form controls for dates and language codes.
Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts with every bottle type as a deletion candidate. Each type that still has lines on the
    ''' header is struck from the list, so the types left at the end are the ones whose generated
    ''' line is removed.
    ''' </summary>
    Private Sub DRS_TetelLetrehozasaHaKell()
        ' With the setting off, nothing is inserted, updated or deleted, so lines written earlier
        ' stay as they were.
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_DRS_bekapcsolva", "")) = False Then
            Exit Sub
        End If

        Dim dtDrsPalacktipusok As DataTable
        dtDrsPalacktipusok = SQL.Sql2DataTable("SELECT [DRS díjtétel megnevezése] FROM pt_x_drs_palacktipus", False, Nothing)

        Dim s2 As String = "[DRS díjtétel megnevezése],[DRS NAV ÁFA kód],[DRS italcsomagolás visszaváltási nettó díj],[pt_x_drs_palacktipus_id],[pt_t_afakulcs_id]"
        Dim dtFej_Drs As DataTable
        ' Header lines with bottle type id above 1 are grouped by type name, VAT code, unit fee,
        ' type id and VAT rate id, and their quantities are summed. For example, two lines of the
        ' same type with quantities 6 and 4 give one group with Mennyiség 10.
        dtFej_Drs = SQL.Sql2DataTable("SELECT SUM([DRS italcsomagolás visszaváltási nettó díj]*[Mennyiség]) AS [DRS italcsomagolás visszaváltási nettó díj érték],SUM([Mennyiség]) AS [Mennyiség]," & s2 & " FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND [pt_x_drs_palacktipus_id]>1 GROUP BY " & s2, False, Nothing)

        For i = 0 To dtFej_Drs.Rows.Count - 1
            Dim dtFejDrsPalacktipusAdatok As DataTable
            ' Rows(0) is read below, so each bottle type id must map to at least one item row.
            dtFejDrsPalacktipusAdatok = DrsPalacktipus2DtPt_t_tetel(dtFej_Drs.Rows(i)("pt_x_drs_palacktipus_id"))

            Dim dtFejDrsMeglevoTetel As DataTable
            ' A previously generated line is found by its item id plus the reserved Sorrend 99999.
            ' Its presence decides between INSERT and UPDATE, so re-running the method does not
            ' duplicate the line.
            dtFejDrsMeglevoTetel = SQL.Sql2DataTable("SELECT [id] FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND [pt_t_tetel_id]=" & dtFejDrsPalacktipusAdatok.Rows(0)("id") & " " &
                                                    "AND [Sorrend]=" & 99999 & " " &
                                                    "LIMIT 1", False, Nothing)
            Dim s As String
            s = ""
            If dtFejDrsMeglevoTetel.Rows.Count = 0 Then
                ' This uses the MySQL-style INSERT ... SET form, so the same column list serves
                ' both statements.
                s &= "INSERT INTO pt_m_bizonylat_tetel SET "
            Else
                s &= "UPDATE pt_m_bizonylat_tetel SET "
            End If

            Dim dtTET_VAT As DataTable
            dtTET_VAT = PalackAfakulcsaDt(dtFej_Drs.Rows(i)("DRS NAV ÁFA kód"), dtFej_Drs.Rows(i)("pt_t_afakulcs_id"))

            Dim Datum As DateTime

            ' The exchange-rate date is the performance date when that picker is shown, otherwise
            ' the current time.
            Datum = Now

            If dtp_TeljesitesDatuma.Visible = True Then
                Datum = dtp_TeljesitesDatuma.Value
            End If

            Dim DrsTetelEgysegAr As Double
            ' Converts the item's HUF net unit price into the currency in the first row of
            ' dtPt_t_penznemekesbankszamlak, at Datum.
            DrsTetelEgysegAr = AratszamolArfolyamon(dtFejDrsPalacktipusAdatok.Rows(0)("Eladási nettó egységár"), "HUF", dtPt_t_penznemekesbankszamlak.Rows(0)("Pénznem"), Datum, False, -1)
            Dim DrsTetelEgysegArBrutto As Double
            DrsTetelEgysegArBrutto = Brutto(DrsTetelEgysegAr, dtTET_VAT.Rows(0)("ÁFA kulcs"))
            Dim DrsTetelNettoErtek As Double
            ' The net value is the converted unit price times the summed quantity (50 × 10 = 500).
            ' Gross is then derived from that total, not from the gross unit price times the
            ' quantity.
            DrsTetelNettoErtek = DrsTetelEgysegAr * dtFej_Drs.Rows(i)("Mennyiség")
            Dim DrsTetelBruttoErtek As Double
            DrsTetelBruttoErtek = Brutto(DrsTetelNettoErtek, dtTET_VAT.Rows(0)("ÁFA kulcs"))

            Dim RendesNettoErtek As Double
            RendesNettoErtek = dtFejDrsPalacktipusAdatok.Rows(0)("Eladási nettó egységár") * dtFej_Drs.Rows(i)("Mennyiség")
            Dim RendesBruttoErtek As Double
            RendesBruttoErtek = Brutto(RendesNettoErtek, dtTET_VAT.Rows(0)("ÁFA kulcs"))


            ' The marker 99999 is what the lookup above and the DELETE at the end use to recognise
            ' the generated line.
            s &= "[Sorrend]=" & 99999 & ","

            ' The language-specific columns are left blank here;
            ' MindenTetelNyelvenekBeallitasa_UJRA fills them.
            s &= "[Tétel megnevezés elsődleges]='',"
            s &= "[Tétel megnevezés másodlagos]='',"
            s &= "[Mértékegység elsődleges]='',"
            s &= "[Mértékegység másodlagos]='',"
            s &= "[ÁFA neve elsődleges]='',"
            s &= "[ÁFA neve másodlagos]='',"

            s &= "[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & ","
            s &= "[pt_t_tetel_id]=" & dtFejDrsPalacktipusAdatok.Rows(0)("id") & ","
            s &= "[Tétel megnevezés]='" & SqlT(dtFejDrsPalacktipusAdatok.Rows(0)("Tétel megnevezés"), -1, -1) & "',"
            s &= "[Mértékegység]='" & SqlT(dtFejDrsPalacktipusAdatok.Rows(0)("Mértékegység"), -1, -1) & "',"
            s &= "[pt_t_mennyisegiegyseg_id]=" & dtFejDrsPalacktipusAdatok.Rows(0)("pt_t_mennyisegiegyseg_id") & ","
            s &= "[Mennyiség]=" & SqlSzam(dtFej_Drs.Rows(i)("Mennyiség"), False) & ","
            s &= "[Tétel nettó egységár]=" & SqlSzam(DrsTetelEgysegAr, False) & ","
            s &= "[Tétel bruttó egységár]=" & SqlSzam(DrsTetelEgysegArBrutto, False) & ","
            s &= "[Tétel nettó érték]=" & SqlSzam(DrsTetelNettoErtek, False) & ","
            ' The VAT value comes from the net total through Afa. It is not computed as gross
            ' minus net.
            s &= "[Tétel ÁFA érték]=" & SqlSzam(Afa(DrsTetelNettoErtek, dtTET_VAT.Rows(0)("ÁFA kulcs")), False) & ","
            s &= "[Tétel bruttó érték]=" & SqlSzam(DrsTetelBruttoErtek, False) & ","
            s &= "[Megjegyzés]='',"
            s &= "[pt_t_afakulcs_id]=" & dtTET_VAT.Rows(0)("id") & ","
            s &= "[ÁFA kulcs]=" & SqlSzam(dtTET_VAT.Rows(0)("ÁFA kulcs"), False) & ","
            s &= "[ÁFA neve]='" & SqlT(dtTET_VAT.Rows(0)("ÁFA neve"), -1, -1) & "'"
            ' The lookup uses LIMIT 1, so it yields zero or one row. Only the one-row case gets
            ' the WHERE clause that turns the statement into an UPDATE of that id.
            If dtFejDrsMeglevoTetel.Rows.Count = 1 Then
                s &= "WHERE [id]=" & dtFejDrsMeglevoTetel.Rows(0)("id")
            End If

            SQL.Sql2Execute(s, False, -1, True, 60, -1, "", "id")

            ' AcceptChanges right after Delete removes the row from Rows, so the index loop below
            ' sees only unmatched types. Exit For stops enumerating the collection that was just
            ' changed.
            For Each dr As DataRow In dtDrsPalacktipusok.Rows
                If dr("DRS díjtétel megnevezése").ToString = dtFej_Drs.Rows(i)("DRS díjtétel megnevezése") Then
                    dr.Delete()
                    dtDrsPalacktipusok.AcceptChanges()
                    Exit For
                End If
            Next
        Next

        ' Each remaining type's line is matched by Tétel megnevezés equal to the type's name plus
        ' Sorrend 99999. A generated line whose item name differs from the type name is not
        ' removed.
        For n1 = 0 To dtDrsPalacktipusok.Rows.Count - 1
            SQL.Sql2Execute("DELETE FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND [Tétel megnevezés]='" & SqlT(dtDrsPalacktipusok.Rows(n1)("DRS díjtétel megnevezése"), -1, -1) & "' AND [Sorrend]=" & 99999 & "", False, -1, True, 60, -1, "", "id")
        Next
    End Sub

    ''' <summary>
    ''' Quantity and net value are summed per levy definition over the lines whose item has a
    ''' pt_t_tetel_ifa row. This summary is read before the old levy lines are deleted.
    ''' </summary>
    Sub IFA_TetelLetrehozasa()
        Dim dtIfaSummaz As DataTable
        dtIfaSummaz = SQL.Sql2DataTable("SELECT " &
                                        "SUM([Mennyiség]) AS [Mennyiség]," &
                                        "SUM([Tétel nettó érték]) AS [Tétel nettó érték]," &
                                        "[IFA mértéke],[IFA minimális értéke],[IFA maximális értéke],[IFA értéke],[IFA megnevezése bizonylaton] " &
                                        "FROM pt_m_bizonylat_tetel JOIN pt_t_tetel_ifa ON pt_t_tetel_ifa.pt_t_tetel_id=pt_m_bizonylat_tetel.pt_t_tetel_id " &
                                        "WHERE pt_m_bizonylat_tetel.[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " " &
                                        "GROUP BY [IFA mértéke],[IFA minimális értéke],[IFA maximális értéke],[IFA értéke],[IFA megnevezése bizonylaton] ORDER BY [IFA megnevezése bizonylaton]", False, Nothing)

        ' Lines marked with ÁFA neve 'IFA' are the ones this method generated, so clearing them
        ' first keeps repeated calls from stacking levy lines.
        SQL.Sql2Execute("DELETE FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND [ÁFA neve]='IFA' ", False, -1, True, 60, -1, "", "id")

        Dim s2 As String
        ' New levy lines are numbered after the highest remaining Sorrend. If a line at 99999
        ' exists, the levy lines get 100000, 100001 and so on.
        s2 = "SELECT MAX([Sorrend]) AS [Sorrend] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id
        Dim dtBizonylatTetel As DataTable
        dtBizonylatTetel = SQL.Sql2DataTable(s2, False, Nothing)
        Dim nMaxSorrend As Integer = 0
        nMaxSorrend = Sval(dtBizonylatTetel.Rows(0)("Sorrend"))
        dtBizonylatTetel.Dispose()

        For i As Integer = 0 To dtIfaSummaz.Rows.Count - 1
            Dim BruttoErtek As Double
            Dim IFA As Double

            ' A nonzero fixed amount is used per unit as is. Otherwise the percentage applies to
            ' the average net unit price and is clamped. For example, net 10000 over quantity 4 at
            ' 5 gives 2500 × 0.05 = 125; with min 100 and max 200 it stays 125, for a total of
            ' 500. At 2 the result would be 50, raised to 100, for a total of 400.
            If dtIfaSummaz.Rows(i)("IFA értéke") Then
                BruttoErtek = dtIfaSummaz.Rows(i)("Mennyiség") * (dtIfaSummaz.Rows(i)("IFA értéke"))
                IFA = BruttoErtek / dtIfaSummaz.Rows(i)("Mennyiség")
            Else
                IFA = ((dtIfaSummaz.Rows(i)("Tétel nettó érték") / dtIfaSummaz.Rows(i)("Mennyiség")) * (dtIfaSummaz.Rows(i)("IFA mértéke") / 100))

                If IFA < dtIfaSummaz.Rows(i)("IFA minimális értéke") Then
                    IFA = dtIfaSummaz.Rows(i)("IFA minimális értéke")
                ElseIf IFA > dtIfaSummaz.Rows(i)("IFA maximális értéke") Then
                    IFA = dtIfaSummaz.Rows(i)("IFA maximális értéke")
                End If
                BruttoErtek = IFA * dtIfaSummaz.Rows(i)("Mennyiség")
            End If

            nMaxSorrend += 1
            ' The levy line carries item, unit and VAT ids of 0 and a VAT value of 0. Net and
            ' gross both equal the levy total, and the 'IFA' mark lets the next call delete it.
            SQL.Sql2Execute("INSERT INTO pt_m_bizonylat_tetel SET " &
                                "[Sorrend]=" & SqlSzam(nMaxSorrend, False) & "," &
                                "[Tétel megnevezés elsődleges]='',[Tétel megnevezés másodlagos]='',[Mértékegység elsődleges]='',[Mértékegység másodlagos]='',[ÁFA neve elsődleges]='',[ÁFA neve másodlagos]='',[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & ",[pt_t_tetel_id]=" & 0 & "," &
                                "[Tétel megnevezés]='" & SqlT(dtIfaSummaz.Rows(i)("IFA megnevezése bizonylaton"), -1, -1) & "'," &
                                "[Mértékegység]='" & "" & "'," &
                                "[pt_t_mennyisegiegyseg_id]=" & 0 & "," &
                                "[Mennyiség]=" & SqlSzam(dtIfaSummaz.Rows(i)("Mennyiség"), False) & "," &
                                "[Tétel nettó egységár]=" & SqlSzam(IFA, False) & "," &
                                "[Tétel bruttó egységár]=" & SqlSzam(IFA, False) & "," &
                                "[Tétel nettó érték]=" & SqlSzam(BruttoErtek, False) & "," &
                                "[Tétel ÁFA érték]=" & SqlSzam(0, False) & "," &
                                "[Tétel bruttó érték]=" & SqlSzam(BruttoErtek, False) & "," &
                                "[Megjegyzés]='',[pt_t_afakulcs_id]=" & 0 & ",[ÁFA kulcs]=" & 0 & "," &
                                "[ÁFA neve]='IFA'", False, -1, True, 60, -1, "", "id")
        Next

    End Sub


    ''' <summary>
    ''' Every line of the header is rewritten with primary and secondary names, units and VAT names
    ''' from NyelfuggoErtek, using the codes in the two language combo boxes. The primary calls pass
    ''' True and the stored text; the secondary calls pass False and "".
    ''' </summary>
    Sub MindenTetelNyelvenekBeallitasa_UJRA()
        Dim dtTétel As DataTable
        dtTétel = SQL.Sql2DataTable("SELECT [pt_t_tetel_id],[Tétel megnevezés],[pt_t_mennyisegiegyseg_id],[Mértékegység],[pt_t_afakulcs_id],[ÁFA neve],[id] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id, False, Nothing)
        Dim updt As String
        For n0 = 0 To dtTétel.Rows.Count - 1
            updt = "[Tétel megnevezés elsődleges]='" & SqlT(NyelfuggoErtek("pt_t_tetel", cmb_NyelvElsodleges.Text, dtTétel.Rows(n0)("pt_t_tetel_id"), True, dtTétel.Rows(n0)("Tétel megnevezés")), -1, -1) & "',"

            SQL.Sql2Execute("UPDATE pt_m_bizonylat_tetel SET " &
                                    updt &
                                    "[Tétel megnevezés másodlagos]='" & SqlT(NyelfuggoErtek("pt_t_tetel", cmb_NyelvMasodlagos.Text, dtTétel.Rows(n0)("pt_t_tetel_id"), False, ""), -1, -1) & "'," &
                                    "[Mértékegység elsődleges]='" & SqlT(NyelfuggoErtek("pt_t_mennyisegiegyseg", cmb_NyelvElsodleges.Text, dtTétel.Rows(n0)("pt_t_mennyisegiegyseg_id"), True, dtTétel.Rows(n0)("Mértékegység")), -1, -1) & "'," &
                                    "[Mértékegység másodlagos]='" & SqlT(NyelfuggoErtek("pt_t_mennyisegiegyseg", cmb_NyelvMasodlagos.Text, dtTétel.Rows(n0)("pt_t_mennyisegiegyseg_id"), False, ""), -1, -1) & "'," &
                                    "[ÁFA neve elsődleges]='" & SqlT(NyelfuggoErtek("pt_t_afakulcs", cmb_NyelvElsodleges.Text, dtTétel.Rows(n0)("pt_t_afakulcs_id"), True, dtTétel.Rows(n0)("ÁFA neve")), -1, -1) & "'," &
                                    "[ÁFA neve másodlagos]='" & SqlT(NyelfuggoErtek("pt_t_afakulcs", cmb_NyelvMasodlagos.Text, dtTétel.Rows(n0)("pt_t_afakulcs_id"), False, ""), -1, -1) & "'" &
                                    "WHERE id=" & dtTétel.Rows(n0)("id") & " " &
                                    "LIMIT 1", False, -1, True, 60, -1, "", "id")
            ' Runs one UPDATE per line and lets the form process pending messages between updates.
            Application.DoEvents()
        Next

        ' For the "HUN" code, the stored Tétel megnevezés is copied over the value NyelfuggoErtek
        ' just wrote, for every line of the header.
        If cmb_NyelvElsodleges.Text = "HUN" Then
            SQL.Sql2Execute("UPDATE pt_m_bizonylat_tetel SET [Tétel megnevezés elsődleges]=[Tétel megnevezés] WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id, False, -1, True, 60, -1, "", "id")
        End If
        If cmb_NyelvMasodlagos.Text = "HUN" Then
            SQL.Sql2Execute("UPDATE pt_m_bizonylat_tetel SET [Tétel megnevezés másodlagos]=[Tétel megnevezés] WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id, False, -1, True, 60, -1, "", "id")
        End If

    End Sub

    ''' <summary>
    ''' Returns True after showing a warning when the line's Mértékegység is "-". The message says
    ''' such a line refers to an advance invoice and cannot be deleted or changed. Rows(0) requires
    ''' that the id exists.
    ''' </summary>
    Private Function VegszamlaTetelAmiElolegszamlaraHivatkozik(nPt_m_bizonylat_tetel_id As Integer) As Boolean
        Dim dtTétel As DataTable
        dtTétel = SQL.Sql2DataTable("SELECT [Tétel megnevezés],[Mértékegység] FROM pt_m_bizonylat_tetel WHERE [id]=" & nPt_m_bizonylat_tetel_id & " LIMIT 1", False, Nothing)
        If dtTétel.Rows(0)("Mértékegység").ToString = "-" Then
            MsgBox("A tétel nem törölhető és nem módosítható, mert előleg számlára hivatkozik: " & dtTétel.Rows(0)("Tétel megnevezés") & ".", vbExclamation, Text)
            Return True
        End If
        Return False
    End Function

End Class
