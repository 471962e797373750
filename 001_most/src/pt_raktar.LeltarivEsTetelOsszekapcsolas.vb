' Groups stock-handling helpers, each of which opens a form, queries the database or builds a
' printout. The lot picker and the stock card open forms pre-loaded with an item id. The reorder
' helper compares free stock with the larger of the suggested and minimum stock and queues any
' shortfall. The two print routines assemble SQL text and an array of header label and value
' pairs, then pass both to Sql2Print. The linking function maps an external line item to an
' internal item, creating that item if needed, and rewrites the matching movement lines inside one
' transaction.
Partial Module pt_raktar


    ''' <summary>
    ''' Returns OK only when the form closes with OK. On any other result the ByRef date and LOT are
    ''' not assigned, so callers must set defaults or check the result.
    ''' </summary>
    Public Function TetelLejaratDatumValasztas_Adatlap(nPt_t_tetel_id As Integer, nSzuksegesMennyiseg As Integer, fOwnernek As Form, ByRef dlejaratatiDatum As Date, ByRef cLot As String) As DialogResult
        Dim fromTetelLejaratDatumValasztas_Adatlap As New frm_x_TetelLejaratDatumValasztas_Adatlap

        fromTetelLejaratDatumValasztas_Adatlap.nPt_t_tetel_id = nPt_t_tetel_id
        ' Precondition: the item id must exist in pt_t_tetel, because the first row is read
        ' directly to fill the product name box.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Megnevezés] FROM pt_t_tetel WHERE [id]=" & nPt_t_tetel_id & " LIMIT 1")
        fromTetelLejaratDatumValasztas_Adatlap.txt_TermekNeve.Text = dt.Rows(0)("Megnevezés")

        fromTetelLejaratDatumValasztas_Adatlap.nSzuksegesMennyiseg = nSzuksegesMennyiseg

        If ShowForm(fromTetelLejaratDatumValasztas_Adatlap, frm_Main_ref.ToolTip1, fOwnernek) = DialogResult.OK Then
            ' The form has read the selected row; an empty LOT or date cell comes back as "" or
            ' Nothing.
            cLot = fromTetelLejaratDatumValasztas_Adatlap.cKivalasztottLot
            dlejaratatiDatum = fromTetelLejaratDatumValasztas_Adatlap.dKivalasztottDatum

            Return DialogResult.OK
        Else
            Return DialogResult.Cancel
        End If
    End Function

    ''' <summary>
    ''' nAlap_pt_t_raktarak_id defaults to 0 and is handed to the form unchanged. The form is owned
    ''' by frm_Main_ref and gets two True values in ShowForm's trailing optional arguments.
    ''' </summary>
    Public Sub Anyagkarton(nPt_t_tetel_id As Integer, Optional nAlap_pt_t_raktarak_id As Integer = 0)
        Dim fromR_Anyagkarton As New frm_R_Anyagkarton

        fromR_Anyagkarton.nPt_t_tetel_id = nPt_t_tetel_id
        fromR_Anyagkarton.nAlap_pt_t_raktarak_id = nAlap_pt_t_raktarak_id

        ShowForm(fromR_Anyagkarton, frm_Main_ref.ToolTip1, frm_Main_ref, , True, True)
    End Sub

    Public Sub TeteltKirendelesbeTeszRaktarra(nPt_t_tetel_id As Integer)
        ' Free quantity is summed per item and grouped by the suggested and minimum levels. An
        ' item therefore yields one row while those two values agree across its stock rows, and
        ' only the first row is used. At least one row must exist.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT SUM([Szabad mennyiség]) AS [Szabad mennyiség],[Javasolt készlet mennyiség],[Készlet minimum] FROM pt_v_raktar_keszlet WHERE pt_t_tetel_id=" & nPt_t_tetel_id & " GROUP BY [Javasolt készlet mennyiség],[Készlet minimum]")
        ' Example: suggested 50, minimum 20, free 35 gives Max(50, 20) - 35 = 15 to queue. If free
        ' stock is 60, the result is -10 and nothing is inserted.
        Dim nTeltandoMennyiseg As Single = Math.Max(Sval(dt.Rows(0)("Javasolt készlet mennyiség")), Sval(dt.Rows(0)("Készlet minimum"))) - Sval(dt.Rows(0)("Szabad mennyiség"))

        If nTeltandoMennyiseg > 0 Then
            ' The queued record is stamped with NOW() and the current user's id from
            ' drPt_v_t_felhasznalo_akt. The Single quantity is rendered as SQL number text by
            ' SqlSzam.
            SQL.Sql2Execute("INSERT INTO pt_r_rendelesre_feladott_tetelek SET [Kelt]=NOW()," &
                                                         "[pt_t_felhasznalo_id]=" & drPt_v_t_felhasznalo_akt("id") & "," &
                                                         "[pt_t_tetel_id]=" & nPt_t_tetel_id & "," &
                                                         "[Mennyiség]=" & SqlSzam(nTeltandoMennyiseg) & "," &
                                                         "[Megjegyzés]='Készlet javasolt mennyiségre feltöltése.'")
        End If
    End Sub

    Public Sub LeltarivNyomtatasa(nPt_t_raktarak_id As Integer,
                                  Optional nPt_t_tetel_csoport_id As Integer = -1, Optional cIdoszakNeve As String = "", Optional dIdoszakTol As Date = #12:00:00 AM#, Optional dIdoszakIg As Date = #12:00:00 AM#, Optional cMennyisegSzuresNeve As String = "",
                                  Optional cW As String = "")
        ' cW may arrive with a leading "WHERE ". That keyword is stripped and the rest is wrapped
        ' in parentheses so it can follow "AND" without its OR terms escaping the other
        ' conditions. For example, "WHERE a=1 OR b=2" becomes "(a=1 OR b=2) ". A cW without the
        ' prefix is appended as given.
        If cW <> "" Then
            If SLeft(cW, "WHERE ".Length) = "WHERE " Then
                cW = Mid(cW, "WHERE ".Length + 1)
                cW = "(" & cW & ") "
            End If
        End If
        Dim cSelect As String
        Dim cSorrend As String = "Megnevezés"
        Dim adat() As cls_printing.str_CimkeAdattal
        Dim dtRaktar As DataTable
        ' The sort-order prompt appears only when article numbers are enabled; otherwise the order
        ' stays by name. Cancelling the prompt leaves the sub before Dolgozom is switched on, so
        ' nothing is printed.
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata")) Then
            If Not ComboFormalValaszt("SELECT 'Megnevezés' UNION SELECT 'Cikkszám'",
                          "Sorrend:",
                          "Lista nyomtatási sorrenjének beállítása.",
                          cSorrend) Then
                Exit Sub
            End If
        End If

        ' The chosen label is expanded into a two-column ORDER BY, with the second column breaking
        ' ties.
        Select Case cSorrend
            Case "Megnevezés"
                cSorrend = "[Megnevezés],[Cikkszám]"
            Case "Cikkszám"
                cSorrend = "[Cikkszám],[Megnevezés]"
        End Select

        Dolgozom(frm_Main_ref, True)

        ' The value column is the average purchase price times quantity. Cikkszám is selected only
        ' when that setting is on. Each row gets an empty "Valós mennyiség" column. The group
        ' filter applies only for ids above 0, so the default -1 lists every group. The period
        ' filter uses inclusive BETWEEN on the column named by cIdoszakNeve.
        cSelect = "SELECT [Megnevezés],[Átlagos beszerzési nettó ár KV] AS [Átl.beszer ár KV],[Átlagos beszerzési nettó ár KV] * [Mennyiség] AS [Érték KV]," &
                  IIf(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata"), "[Cikkszám],", "") &
                  "[Mennyiség],[Mértékegység],'' AS [Valós mennyiség], [pt_t_tetel_id] " &
                  "FROM pt_v_raktar_keszlet " &
                  "WHERE [pt_t_raktarak_id]=" & nPt_t_raktarak_id & " " &
                  IIf(nPt_t_tetel_csoport_id > 0, "AND [pt_t_tetel_csoport_id]=" & nPt_t_tetel_csoport_id & " ", "") &
                  IIf(Not cIdoszakNeve = "", "AND [" & cIdoszakNeve & "] BETWEEN '" & SQL.SqlDatum(dIdoszakTol) & "' AND '" & SQL.SqlDatum(dIdoszakIg) & "' ", "") &
                  IIf(Not cW = "", "AND " & cW, "") &
                  "ORDER BY " & cSorrend

        ' The header array grows one entry at a time with ReDim Preserve. The warehouse name comes
        ' first, with its address added on a new line when non-empty. The optional period, group
        ' and quantity-filter entries follow in that order, and the print time comes last.
        ReDim adat(0)
        adat(UBound(adat)).cCimke = "Raktár neve és címe"
        adat(UBound(adat)).cErtek = Id2Megnevezes(nPt_t_raktarak_id, "pt_t_raktarak", "Raktár elnevezése")
        dtRaktar = SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE [id]=" & nPt_t_raktarak_id & " LIMIT 1")
        If Not Strim(dtRaktar.Rows(0)("Raktár címe"), "") = "" Then
            adat(UBound(adat)).cErtek &= vbCrLf & Strim(dtRaktar.Rows(0)("Raktár címe"), "")
        End If
        If Not cIdoszakNeve = "" Then
            ReDim Preserve adat(UBound(adat) + 1)
            adat(UBound(adat)).cCimke = cIdoszakNeve
            ' The period is shown as two yyyy.MM.dd dates joined by a hyphen.
            adat(UBound(adat)).cErtek = Format(dIdoszakTol, "yyyy.MM.dd") & "-" & Format(dIdoszakIg, "yyyy.MM.dd")
        End If
        If nPt_t_tetel_csoport_id > 0 Then
            ReDim Preserve adat(UBound(adat) + 1)
            adat(UBound(adat)).cCimke = x("Tétel csoport")
            adat(UBound(adat)).cErtek = Id2Megnevezes(nPt_t_tetel_csoport_id, "pt_t_tetel_csoport", "Tétel csoport")
        End If
        If Not cMennyisegSzuresNeve = "" Then
            ReDim Preserve adat(UBound(adat) + 1)
            adat(UBound(adat)).cCimke = x("Mennyiség szűrése")
            adat(UBound(adat)).cErtek = cMennyisegSzuresNeve
        End If
        ReDim Preserve adat(UBound(adat) + 1)
        adat(UBound(adat)).cCimke = "Nyomtatás időpontja:"
        adat(UBound(adat)).cErtek = Format(Snow(), "yyyy/MM/dd HH:mm")
        Sql2Print(cSelect, "Leltárfelvételi jegyzőkönyv", adat)
        Dolgozom(frm_Main_ref, False)
    End Sub

    ''' <summary>
    ''' Returns the internal item id, or -1 on cancel, on an unmatched unit or VAT rate, or on a
    ''' failed commit. With lSajatTranzakciobanFormal True it shows the form and owns the
    ''' transaction. With False it skips the form, forces the same-as-customer option and only
    ''' queues statements, so the caller must begin and end the transaction. nMennyisegSzorzo is
    ''' assigned only on the own-item path.
    ''' </summary>
    Public Function IdegenEsSajatTetelOsszeKapcsolasa(nPt_raktar_mozgas_fej_id As Integer, nPt_t_ugyfel_id As Integer, cPenznem As String, sTetel As nav_osz_tetelek, ByRef cBelsoMegnevezes As String, ByRef nMennyisegSzorzo As Integer, Optional lSajatTranzakciobanFormal As Boolean = True) As Integer
        Dim fIdegenEsSajatTetelOsszekapcsolasa_adatlap As New frm_R_IdegenEsSajatTetelOsszekapcsolasa_adatlap
        Dim dtTetel As DataTable
        Dim nPt_t_tetel_id As Integer = -1
        Dim dt1 As DataTable

        fIdegenEsSajatTetelOsszekapcsolasa_adatlap.cIdegenMegnevezes = sTetel.cMegnevezes
        fIdegenEsSajatTetelOsszekapcsolasa_adatlap.cIdegenMertekegyseg = sTetel.cMertekegyseg
        fIdegenEsSajatTetelOsszekapcsolasa_adatlap.nPt_t_ugyfel_id = nPt_t_ugyfel_id
        Dim dr As DialogResult
        If lSajatTranzakciobanFormal Then
            dr = ShowForm(fIdegenEsSajatTetelOsszekapcsolasa_adatlap, frm_Main_ref.ToolTip1, frm_Main_ref, , True)
        Else
            dr = DialogResult.OK
            ' Checking this radio button sends the code below down the same-name path without user
            ' input.
            fIdegenEsSajatTetelOsszekapcsolasa_adatlap.rdo_UgyfellelAzonos.Checked = True
        End If
        If dr = DialogResult.OK Then


            If lSajatTranzakciobanFormal Then SQL.BeginTransaction()

            If fIdegenEsSajatTetelOsszekapcsolasa_adatlap.rdo_UgyfellelAzonos.Checked Then
                Dim dtMennyisegiEgyseg As DataTable
                Dim dtAfakulcs As DataTable

                ' The item is matched by exact name. The unit is matched case-insensitively on
                ' Mértékegység or ENG, or as a substring of Megjegyzés, and the first match wins.
                dtTetel = SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel WHERE [Megnevezés]='" & SqlT(sTetel.cMegnevezes) & "' LIMIT 1")
                dtMennyisegiEgyseg = SQL.Sql2DataTable("SELECT [id] FROM pt_t_mennyisegiegyseg WHERE [Mértékegység] ILIKE '" & SqlT(sTetel.cMertekegyseg) & "' OR [ENG] ILIKE '" & SqlT(sTetel.cMertekegyseg) & "' OR [Megjegyzés] ILIKE '%" & SqlT(sTetel.cMertekegyseg) & "%' LIMIT 1")
                If dtMennyisegiEgyseg.Rows.Count = 0 Then
                    ' Only a transaction begun here is cancelled. In caller-managed mode the
                    ' caller's transaction is left as it is, and the caller must react to -1.
                    If lSajatTranzakciobanFormal Then SQL.CancelTransaction()
                    MsgBox("Nem található olyam mennyiségi egység a Törzsadatok / Mennyiségi egységek menüpont alatt amely kapcsolható lehetne " & sTetel.cMertekegyseg & " elnevezéshez.", vbExclamation)
                    Return -1
                End If

                dtAfakulcs = SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [ÁFA neve] ILIKE '" & SqlT(sTetel.cAfaNeve) & "' LIMIT 1")
                If dtAfakulcs.Rows.Count = 0 Then
                    If lSajatTranzakciobanFormal Then SQL.CancelTransaction()
                    MsgBox("Nem található ÁFA kulcs a Törzsadatok / ÁFA kulcsok menüpont alatt amely kapcsolható lehetne " & sTetel.cAfaNeve & " elnevezéshez.", vbExclamation)
                    Return -1
                End If

                If dtTetel.Rows.Count = 0 Then
                    ' A new item takes its unit and VAT rate ids from the lookups above. Its flags
                    ' are written as TRUE or FALSE literals, and its currency comes from cPenznem
                    ' rather than from the external line.
                    SQL.Add2Transaction("INSERT INTO pt_t_tetel SET [Megnevezés]='" & SqlT(sTetel.cMegnevezes) & "'," &
                        "[Besorolási szám]='" & SqlT(sTetel.cBesorolasiSzam, -1, 20) & "'," &
                        "[Cikkszám]='" & SqlT(sTetel.cCikkszam, -1, 50) & "'," &
                        "[Vonalkód]='" & SqlT(sTetel.cVonalkod, -1, 50) & "'," &
                        "[pt_t_mennyisegiegyseg_id]=" & dtMennyisegiEgyseg.Rows(0)("id") & "," &
                        "[Szolgáltatás]=" & IIf(sTetel.lSzolgaltatas, "TRUE", "FALSE") & "," &
                        "[Közvetített szolgáltatás]=" & IIf(sTetel.lKozvetitettSzolgaltatas, "TRUE", "FALSE") & "," &
                        "[Beszerzési nettó egységár]=" & SqlSzam(sTetel.nNettoEgysegar) & "," &
                        "[Pénznem]='" & SqlT(cPenznem) & "'," &
                        "[pt_t_afakulcs_id]=" & dtAfakulcs.Rows(0)("id") & "", nPt_t_tetel_id)
                Else
                    nPt_t_tetel_id = dtTetel.Rows(0)("id")
                End If
                cBelsoMegnevezes = sTetel.cMegnevezes
            End If

            ' Own-item path: the item id and internal name come from the combo selection, and the
            ' quantity multiplier comes from nud_Valtoszam. Both radio checks are tested
            ' independently.
            If fIdegenEsSajatTetelOsszekapcsolasa_adatlap.rdo_SajatTetel.Checked Then
                nPt_t_tetel_id = fIdegenEsSajatTetelOsszekapcsolasa_adatlap.Usr_ComboKeresovel1.SelectedValue
                cBelsoMegnevezes = Id2Megnevezes(fIdegenEsSajatTetelOsszekapcsolasa_adatlap.Usr_ComboKeresovel1.SelectedValue, "pt_t_tetel", "Megnevezés")
                nMennyisegSzorzo = fIdegenEsSajatTetelOsszekapcsolasa_adatlap.nud_Valtoszam.Value
            End If

            ' A link row is inserted only if none exists for this customer and item pair, so
            ' repeated calls add no duplicates. Its multiplier is read from nud_Valtoszam on both
            ' paths.
            dt1 = SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_idegenelnevezesek WHERE [pt_t_ugyfel_id]=" & nPt_t_ugyfel_id & " AND [pt_t_tetel_id]=" & nPt_t_tetel_id & " LIMIT 1")
            If dt1.Rows.Count = 0 Then
                SQL.Add2Transaction("INSERT INTO pt_t_tetel_idegenelnevezesek SET " &
               "[pt_t_ugyfel_id]=" & nPt_t_ugyfel_id & "," &
               "[pt_t_tetel_id]=" & nPt_t_tetel_id & "," &
               "[Mennyiség szorzó]=" & SqlSzam(fIdegenEsSajatTetelOsszekapcsolasa_adatlap.nud_Valtoszam.Value) & "," &
               "[Idegen tétel megnevezés]='" & SqlT(sTetel.cMegnevezes) & "'")
            End If

            ' Within this movement header, the lines whose ids appear in the link table under a
            ' case-insensitively matching foreign name receive the internal item id and name.
            SQL.Add2Transaction("UPDATE pt_raktar_mozgas_tetel " &
                                "SET [pt_t_tetel_id]=" & nPt_t_tetel_id & "," & _
                                "[Tétel megnevezés]='" & SqlT(cBelsoMegnevezes) & "' " &
                                "WHERE [id] IN ( " & _
                                "                SELECT [pt_raktar_mozgas_tetel_id] AS [id] " &
                                "                FROM pt_t_tetel_idegenelnevezesek " &
                                "                WHERE [Idegen tétel megnevezés] ILIKE '" & SqlT(sTetel.cMegnevezes) & "' " & _
                                "              ) AND pt_raktar_mozgas_fej_id=" & nPt_raktar_mozgas_fej_id & " ")

            ' Placeholder link rows with item id 0 for this customer and name are queued after the
            ' UPDATE. The UPDATE's subquery reads those same rows, so deleting them first would
            ' leave the lines unmatched.
            SQL.Add2Transaction("DELETE FROM pt_t_tetel_idegenelnevezesek WHERE [pt_t_ugyfel_id]=" & nPt_t_ugyfel_id & " AND [pt_t_tetel_id]=0 AND [Idegen tétel megnevezés] ILIKE '" & SqlT(sTetel.cMegnevezes) & "'")

            If lSajatTranzakciobanFormal Then
                ' If the commit fails, execution falls through to return -1.
                If SQL.EndTransaction Then
                    Return nPt_t_tetel_id
                End If
            Else
                Return nPt_t_tetel_id
            End If
        End If
        Return -1
    End Function

    ''' <summary>
    ''' Header details are taken from the first line row of the view, so the movement must have at
    ''' least one line.
    ''' </summary>
    Public Sub RaktarBizonylatNyomtatasa(nPt_raktar_mozgas_fej_id As Integer)
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id)
        Dim adat As New cls_printing.str_CimkeAdattal
        Dim adat2 As New cls_printing.str_CimkeAdattal
        Dim adat3 As New cls_printing.str_CimkeAdattal
        Dim adat4 As New cls_printing.str_CimkeAdattal
        Dim adat5 As New cls_printing.str_CimkeAdattal


        adat.cCimke = "Raktár:"
        adat.cErtek = dt.Rows(0)("Alap raktár elnevezése") & vbCrLf & dt.Rows(0)("Alap raktár címe")
        adat2.cCimke = "Partner:"
        ' A partner warehouse name and address take precedence. Without one, only the partner
        ' customer's name is shown.
        If Not Strim(dt.Rows(0)("Partner raktár elnevezése"), "") = "" Then
            adat2.cErtek = dt.Rows(0)("Partner raktár elnevezése") & vbCrLf & dt.Rows(0)("Partner raktár címe")
        Else
            adat2.cErtek = dt.Rows(0)("Partner ügyfél neve") & vbCrLf & ""
        End If

        adat3.cCimke = "Kelt"
        adat3.cErtek = dt.Rows(0)("Kelt")

        adat4.cCimke = "Sorszám:"
        adat4.cErtek = dt.Rows(0)("Bizonylat sorszáma")

        adat5.cCimke = "Külső bizonylat sorszáma:"
        adat5.cErtek = dt.Rows(0)("Külső bizonylat sorszáma")

        Dim cAr As String = ""
        Dim lArAdat_e As Boolean = False
        Dim cArAdat() As String = Nothing

        If CType(dt.Rows(0)("Ár nyomtatása a bizonylatokon"), Boolean) Then
        End If

        ' The Replace calls drop the two columns only when the returned list contains those exact
        ' fragments, each followed by a comma.
        Dim cOpcMezok As String = OpcionalisTetelMezok(, , , , True)
        cOpcMezok = Replace(cOpcMezok, "[Besorolási szám],", "")
        cOpcMezok = Replace(cOpcMezok, "[Keresztreferencia cikkszámok],", "")
        Dim cLejaratLOT As String = ""
        ' Expiry and LOT columns are added only when their settings are on, each with a short
        ' alias.
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese", "") Then
            cLejaratLOT &= ",[Lejárati dátum] AS [Lej.dátum] "
        End If
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_LOTkezelese", "") Then
            cLejaratLOT &= ",[LOT szám] AS [LOT] "
        End If

        ' The title reads "kiadás" when Irány is -1 and "bevételezés" otherwise. Lines print in id
        ' order, and the document number is passed as the last argument.
        Sql2Print("SELECT [Tétel megnevezés]" & cLejaratLOT & ", " & cOpcMezok & "[Tétel megjegyzés],[Mennyiség],[Mértékegység] " & cAr & " " &
                  "FROM pt_v_raktar_mozgas_tetel " &
                  "WHERE [pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & " ORDER BY [id]",
                  "Raktár bizonylat" & vbCrLf & " " & IIf(dt.Rows(0)("Irány") = -1, "kiadás", "bevételezés") & "",
                  {adat, adat2, adat3, adat4, adat5}, Strim(dt.Rows(0)("Bizonylat megjegyzés"), ""), cArAdat, lArAdat_e, Nothing, Nothing, False, , , , , , , , CType(dt.Rows(0)("Bizonylat sorszáma"), String))
    End Sub


End Module
