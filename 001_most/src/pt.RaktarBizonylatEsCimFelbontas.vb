' Helpers for a stock-keeping application: bringing a control's tab into view, restarting the
' application, recalculating item net and gross prices, splitting an address into street name,
' street type and house number, and keeping only digits in a string. It also numbers warehouse
' documents and turns cash-register receipts into outgoing stock movements. Receipt booking
' depends on KovetkezoRaktarBizonylatSorszama for the final document number. Database writes go
' through SQL.Add2Transaction and are queued there: the price recalculation opens and ends its own
' transaction, while the receipt booking adds to whatever transaction is open.
Partial Module pt

    Public lApplicationRestart As Boolean

    ''' <summary>
    ''' Walks up the parent chain until a TabPage is found, then selects that page in its
    ''' TabControl. If no TabPage ancestor exists, it leaves as soon as a parent is Nothing. Any
    ''' runtime error, such as a control without a parent, is cleared and swallowed.
    ''' </summary>
    Public Sub KontroltLathatova(o As Control)
        On Error GoTo hiba
        Dim OParent As Control = o.Parent
        While OParent.GetType.Name <> "TabPage"
            OParent = OParent.Parent
            If IsNothing(OParent) Then Exit Sub
        End While
        If OParent.GetType.Name = "TabPage" Then
            Dim oTabPage As TabPage = Nothing
            oTabPage = OParent
            Dim oTabContrl As TabControl = oTabPage.Parent
            oTabContrl.SelectTab(oTabPage)
        End If
        Exit Sub
hiba:
        Err.Clear()
        Exit Sub
    End Sub

    ''' <summary>
    ''' The flag is set before Application.Restart is called, so it is already True while the
    ''' application shuts down.
    ''' </summary>
    Public Sub ApplicationRestart()
        lApplicationRestart = True
        Application.Restart()
    End Sub

    ''' <summary>
    ''' Works one VAT rate at a time, for items whose id is at least nIdTolfelfele. A non-zero net
    ''' price overwrites the gross price. Otherwise a non-zero gross price overwrites the net price.
    ''' Items with both prices zero are left alone. All updates are queued in one transaction, which
    ''' is committed at the end.
    ''' </summary>
    Public Sub TeteltorzsNettoBruttokSzamolasa(nIdTolfelfele As Integer)
        Dim a As Integer
        Dim b As Integer
        SQL.BeginTransaction("Tételek nettó / bruttó árainak számítása...", IsolationLevel.ReadCommitted, Nothing)
        Dim dtAfa As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs ", False, Nothing)
        For a = 0 To dtAfa.Rows.Count - 1
            Dim dtTetel As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_tetel WHERE [id]>=" & nIdTolfelfele & " AND [pt_t_afakulcs_id]=" & dtAfa.Rows(a)("id") & " " &
                                                "ORDER BY [id]", False, Nothing)
            For b = 0 To dtTetel.Rows.Count - 1
                If Sval(dtTetel.Rows(b)("Eladási nettó egységár")) <> 0 Then
                    ' Gross = net * (1 + rate / nModul_EDI_kereskedelmi), with the multiplier
                    ' formatted by SqlSzam and evaluated in SQL against the stored net price.
                    SQL.Add2Transaction("UPDATE pt_t_tetel SET [Eladási bruttó egységár]=[Eladási nettó egységár]*" & SqlSzam(1 + dtAfa.Rows(a)("ÁFA kulcs") / nModul_EDI_kereskedelmi, False) & " WHERE [id]=" & dtTetel.Rows(b)("id") & " " &
                                    "LIMIT 1", -1, -1, False, "id")
                Else
                    If Sval(dtTetel.Rows(b)("Eladási bruttó egységár")) <> 0 Then
                        ' Net = gross / (nModul_EDI_kereskedelmi + rate) * 100. This is the
                        ' inverse of the gross formula above only when nModul_EDI_kereskedelmi
                        ' equals 100.
                        SQL.Add2Transaction("UPDATE pt_t_tetel SET [Eladási nettó egységár]=([Eladási bruttó egységár]/" & (nModul_EDI_kereskedelmi + dtAfa.Rows(a)("ÁFA kulcs")) & ")*100 " &
                                        "WHERE [id]=" & dtTetel.Rows(b)("id") & " " &
                                        "LIMIT 1", -1, -1, False, "id")
                    End If
                End If
                If Sval(dtTetel.Rows(b)("Beszerzési nettó egységár")) = 0 Then
                End If
            Next

            ' Price history is refreshed once per VAT rate, passing the ids of every item of that
            ' rate that was selected, whether or not its prices changed.
            If dtTetel.Rows.Count > 0 Then
                ArtortenetRekordokAktualizalasa(DataTable2ArrayInteger(dtTetel, "id"))
            End If
        Next
        SQL.EndTransaction()
    End Sub

    ''' <summary>
    ''' Copies one column into an Integer array in row order. An empty table gives a zero-length
    ''' array, because the upper bound is -1.
    ''' </summary>
    Public Function DataTable2ArrayInteger(dt As DataTable, Optional cIntegerColumnName As String = "id") As Integer()
        Dim ai(dt.Rows.Count - 1) As Integer
        For a As Integer = 0 To dt.Rows.Count - 1
            ai(a) = dt.Rows(a)(cIntegerColumnName)
        Next
        Return ai
    End Function

    ''' <summary>
    ''' Returns a three-element array: street name, street type, house number. Any input that cannot
    ''' be split at two spaces returns the original address in element 0 and empty strings in
    ''' elements 1 and 2. On success all three elements are overwritten, so their initial "0" values
    ''' never leak out.
    ''' </summary>
    Public Function Cim2UtcaKozteruletHazszam(cCim As String) As Array
        Dim a(2) As String
        Dim cEredetiCim As String = cCim
        On Error GoTo hiba
        ' A space is inserted after every dot, so "Fő u.12" becomes "Fő u. 12" and the house
        ' number can be split off at a space.
        cCim = Trim(Replace(cCim, ".", ". "))
        cCim = Strim(cCim, "", False)
        a(0) = 0
        a(1) = 0
        a(2) = 0
        ' The last word is the house number, with one trailing dot removed. For example, "Petőfi
        ' Sándor u. 12." yields "12", "u." and "Petőfi Sándor". The leading space kept by Mid is
        ' removed later by the Strim in Cim2Hazszam.
        Dim nP As Integer = InStrRev(cCim, " ")
        If nP = 0 Then
        Else
            If nP > 0 Then
                a(2) = Mid(cCim, nP)
                If SRight(a(2), 1) = "." Then a(2) = SLeft(a(2), a(2).Length - 1)
                cCim = Strim(Mid(cCim, 1, nP), "", False)
                nP = InStrRev(cCim, " ")
                ' Only two words, such as "Fő 12", leave no street type to separate, so the whole
                ' address falls back to the error result.
                If nP = 0 Then GoTo hiba
                If nP > 0 Then
                    a(1) = Strim(Mid(cCim, nP), "", False)
                    'ha itt u, vagy u. akkor az utca
                    If Strim(UA(a(1), -1), "", False) = "U" Or Strim(UA(a(1), -1), "", False) = "U." Then a(1) = "utca"
                    cCim = Strim(Mid(cCim, 1, nP), "", False)
                    a(0) = cCim
                End If
            End If
            Return a
        End If
' Reached by GoTo, by a runtime error, or when the address has no space at all.
hiba:
        a(0) = cEredetiCim
        a(1) = ""           'közterület jelleg
        a(2) = ""           'házszám
        Return a
    End Function

    ''' <summary>
    ''' Cim2Kozternev, Cim2KozterJelleg and Cim2Hazszam each re-split the whole address and return
    ''' one trimmed element.
    ''' </summary>
    Public Function Cim2Kozternev(cCim As String) As String
        Dim a(2) As String
        a = Cim2UtcaKozteruletHazszam(cCim)
        Return Strim(a(0), "", False)
    End Function

    Public Function Cim2KozterJelleg(cCim As String) As String
        Dim a(2) As String
        a = Cim2UtcaKozteruletHazszam(cCim)
        Return Strim(a(1), "", False)
    End Function

    Public Function Cim2Hazszam(cCim As String) As String
        Dim a(2) As String
        a = Cim2UtcaKozteruletHazszam(cCim)
        Return Strim(a(2), "", False)
    End Function

    ''' <summary>
    ''' Keeps only the characters 0-9, so "12-34 a" gives "1234". An empty input gives "".
    ''' </summary>
    Public Function CsakszamMaradhat(c As String, Optional nMaxLenght As Integer = 10) As String
        Dim a As Integer
        Dim s As String = ""
        For a = 0 To c.Length - 1
            If InStr("0123456789", c(a)) > 0 Then
                s &= c(a)
            Else
                'eltünteti a nem számot
            End If
        Next
        ' A result longer than nMaxLenght becomes "0" rather than being truncated, so 11 digits
        ' with the default limit give "0".
        If s.Length > nMaxLenght Then
            Return "0"
        Else
            Return s
        End If
    End Function

    ''' <summary>
    ''' Returns the formatted number of the next warehouse document and passes the plain integer
    ''' back through nKovSorszam_ByRef. Temporary headers (tmp=TRUE) are ignored, so unfinished
    ''' documents do not advance the count.
    ''' </summary>
    Public Function KovetkezoRaktarBizonylatSorszama(nPt_t_raktarak_id As Integer, dKelt As Date, ByRef nKovSorszam_ByRef As Integer, Optional ByRef pgCon_ezthasznald As Devart.Data.PostgreSql.PgSqlConnection = Nothing) As String
        Dim cRval As String = ""
        If IsNothing(pgCon_ezthasznald) Then pgCon_ezthasznald = SQL.PGcon
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE [id]=" & nPt_t_raktarak_id, False, pgCon_ezthasznald)
        If dt.Rows.Count = 0 Then
            HibaUz(pt_dic.x("A megadott raktár nem elérhető.") & vbCrLf & "id=" & nPt_t_raktarak_id, Nothing, True, True, False, "")
        End If
        ' The highest finalized number in this warehouse plus one is used. When there is none, or
        ' it is zero, numbering starts at the warehouse's configured first number.
        Dim dt2 As DataTable = SQL.Sql2DataTable("SELECT MAX([Sorszám]) FROM pt_raktar_mozgas_fej WHERE [Alap pt_t_raktarak_id]=" & nPt_t_raktarak_id & " AND [tmp]=FALSE", False, Nothing)
        Dim nSorszam As Integer
        If Sval(dt2.Rows(0)(0)) = 0 Then
            nSorszam = dt.Rows(0)("Első raktárbizonylat sorszáma")
        Else
            nSorszam = Sval(dt2.Rows(0)(0)) + 1
        End If
        nKovSorszam_ByRef = nSorszam
        ' The number is zero-prefixed, then cut to its right seven characters, so 42 becomes
        ' "0000042". When the warehouse flag is set, the year of dKelt and a slash come in front.
        cRval = SRight("00000000" & nKovSorszam_ByRef, 7)
        If dt.Rows(0)("Sorszám előtt az év") Then
            cRval = Year(dKelt) & "/" & cRval
        End If
        Return cRval
    End Function

    ''' <summary>
    ''' Books every unprocessed receipt matching the given number (ILIKE) as an outgoing stock
    ''' movement, one document per receipt number and cash register pair. It always returns True.
    ''' </summary>
    Public Function RaktarBizonylatNyugtaAlapjan(cNyugtaSorszam As String) As Boolean
        Dim nMozgas_fej_id As Integer = 0
        Dim nSorszam As Integer
        Dim dt As DataTable
        ' A receipt number can repeat across cash registers, so the pair of number and register
        ' identifies one receipt.
        Dim dtFej As DataTable = SQL.Sql2DataTable("SELECT DISTINCT [Nyugta sorszám],[pt_t_penztargep_id] FROM pt_pzt_nyugta WHERE pt_pzt_nyugta.[Nyugta sorszám] ILIKE '" & SqlT(cNyugtaSorszam, -1, -1) & "' AND  " &
                                                    "pt_pzt_nyugta.[Beolvasva készletre]=FALSE ", False, Nothing)
        For a As Integer = 0 To dtFej.Rows.Count - 1
            dt = SQL.Sql2DataTable("SELECT pt_pzt_nyugta.*, pt_t_raktarak.[Raktár címe] FROM pt_pzt_nyugta LEFT JOIN pt_t_penztargep ON pt_t_penztargep.id=pt_pzt_nyugta.pt_t_penztargep_id LEFT JOIN pt_t_raktarak ON pt_t_raktarak.id=pt_pzt_nyugta.pt_t_raktarak_id " &
                                   "WHERE [Nyugta sorszám]='" & SqlT(dtFej.Rows(a)("Nyugta sorszám"), -1, -1) & "' AND [pt_t_penztargep_id]=" & dtFej.Rows(a)("pt_t_penztargep_id") & " " &
                                   "AND pt_pzt_nyugta.[Beolvasva készletre]=FALSE " &
                                   "AND pt_pzt_nyugta.pt_t_raktarak_id<>0 " &
                                   "ORDER BY pt_pzt_nyugta.[id]", False, Nothing)
            ' Receipts whose lines all have warehouse id 0 are skipped and stay unbooked.
            If dt.Rows.Count = 0 Then Continue For
            Dim cNyugtaSorszamLeHiv As String = Replace(dt.Rows(0)("Nyugta sorszám"), "/", "")
            ' The header is first written as temporary, with a random negative Sorszám. This keeps
            ' it out of the MAX used for numbering. nMozgas_fej_id is passed to Add2Transaction
            ' and then used as the header id for the line inserts and the final update.
            SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_fej SET [Bizonylat sorszáma]='" & SqlT(dt.Rows(0)("Nyugta sorszám"), -1, -1) & "',[Sorszám]=" & VeletlenSzam(-99999999, -1) & ",[tmp]=TRUE,[Kelt]=NOW(),[Alap pt_t_raktarak_id]=" & dt.Rows(0)("pt_t_raktarak_id") & "," &
                                                    "[Alap raktár címe]='" & SqlT(dt.Rows(0)("Raktár címe"), -1, -1) & "'," &
                                                    "[Irány]=-1," &
                                                    "[Pénznem]='" & SqlT(drPt_t_cegadatok("Könyvvezetés pénznem"), -1, -1) & "'," &
                                                    "[Pénznem KV]='" & SqlT(drPt_t_cegadatok("Könyvvezetés pénznem"), -1, -1) & "'," &
                                                    "[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," &
                                                    "[pt_t_cegadatok_id]=" & drPt_t_cegadatok("id") & "," &
                                                    "[Árfolyam]=1," &
                                                    "[Bizonylat megjegyzés]='" & SqlT("Pénztárgépes nyugta sorszáma: " & dt.Rows(0)("Nyugta sorszám"), -1, -1) & "'" _
                                                    , nMozgas_fej_id, -1, False, "id")
            For b As Integer = 0 To dt.Rows.Count - 1
                Dim dtTetel As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [id]=" & dt.Rows(b)("pt_t_tetel_id") & " " &
                                                             "LIMIT 1", False, Nothing)

                Dim fBrutto As Double = dt.Rows(b)("Bruttó érték")
                ' Net is taken back out of gross as N * gross / (N + rate), with N =
                ' nModul_EDI_kereskedelmi. VAT is the difference. Unit prices divide by the line
                ' quantity, so a zero quantity gives Infinity or NaN in Double arithmetic rather
                ' than an exception.
                Dim fNetto As Double = nModul_EDI_kereskedelmi * (fBrutto / (nModul_EDI_kereskedelmi + dt.Rows(b)("ÁFA kulcs")))
                Dim fAfa As Double = fBrutto - fNetto
                Dim fNettoEgys As Double = fNetto / dt.Rows(b)("Mennyiség")
                Dim fBruttoEgys As Double = fBrutto / dt.Rows(b)("Mennyiség")
                ' A movement line is written, and stock reduced, only if the item still exists in
                ' pt_v_t_tetel. The serial number array and the expiry date are passed only when
                ' the receipt line carries them.
                If dtTetel.Rows.Count <> 0 Then
                    Dim caSzeriaSzam As String() = Nothing
                    If Strim(dt.Rows(b)("Gyári szám"), "", False) <> "" Then caSzeriaSzam = {Strim(dt.Rows(b)("Gyári szám"), "", False)}
                    Dim dLejarat As DateTime = Nothing
                    Dim c As String = ""
                    If IsDBNull(dt.Rows(b)("Lejárati dátum")) = False Then
                        dLejarat = dt.Rows(b)("Lejárati dátum")
                        c &=
                        "[Lejárati dátum]='" & SQL.SqlDatum(dt.Rows(b)("Lejárati dátum"), True, False) & "',"
                    End If
                    SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_tetel SET " & c &
                                        "[pt_raktar_mozgas_fej_id]=" & nMozgas_fej_id & "," &
                                        "[Tétel megnevezés]='" & SqlT(dt.Rows(b)("Tétel megnevezés"), -1, -1) & "',[pt_t_tetel_id]=" & dt.Rows(b)("pt_t_tetel_id") & "," &
                                        "[Mértékegység]='" & SqlT(dt.Rows(b)("Mértékegység"), -1, -1) & "'," &
                                        "[Mennyiség]=" & SqlSzam(dt.Rows(b)("Mennyiség"), False) & "," &
                                        "[Gyári szám]='" & SqlT(dt.Rows(b)("Gyári szám"), -1, -1) & "'," &
                                        "[Új készlet]=" & SqlSzam(pt_raktar.KeszletModosit(dt.Rows(b)("pt_t_raktarak_id"), dt.Rows(b)("pt_t_tetel_id"), -1 * dt.Rows(b)("Mennyiség"), caSzeriaSzam, dLejarat, "", -1, -1), False) & "," &
                                        "[Cikkszám]='" & SqlT(dtTetel.Rows(0)("Cikkszám"), -1, -1) & "'," &
                                        "[Tétel nettó egységár]=" & SqlSzam(fNettoEgys, False) & "," &
                                        "[Tétel bruttó egységár]=" & SqlSzam(fBruttoEgys, False) & "," &
                                        "[Tétel nettó érték]=" & SqlSzam(fNetto, False) & "," &
                                        "[Tétel ÁFA érték]=" & SqlSzam(fAfa, False) & "," &
                                        "[Tétel bruttó érték]=" & SqlSzam(fBrutto, False) & "," &
                                        "[Tétel megjegyzés]='',[ÁFA kulcs]=" & SqlSzam(dtTetel.Rows(0)("ÁFA kulcs"), False) & ",[ÁFA neve]='" & SqlT(dtTetel.Rows(0)("ÁFA neve"), -1, -1) & "'", -1, -1, False, "id")
                End If
                ' Every receipt line is marked as booked, even when its item was not found, so it
                ' is not read again.
                SQL.Add2Transaction("UPDATE pt_pzt_nyugta SET [Beolvasva készletre]=TRUE WHERE [id]=" & dt.Rows(b)("id") & " " &
                                    "LIMIT 1", -1, -1, False, "id")
            Next
            Dim nPt_t_raktarak_id As Integer = dt.Rows(0)("pt_t_raktarak_id")
            ' The final number is computed per warehouse of the receipt's first line.
            Dim cKovSorszam As String = KovetkezoRaktarBizonylatSorszama(nPt_t_raktarak_id, Now, nSorszam)
            Dim dtErtekOsszes As DataTable = SQL.Sql2DataTable("SELECT SUM([Tétel nettó érték]),SUM([Tétel bruttó érték]) FROM pt_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=" & nMozgas_fej_id, False, Nothing)
            ' Totals are summed from the movement lines of this header, and VAT is gross minus
            ' net. The tmp=TRUE condition limits the update to the header still marked temporary.
            SQL.Add2Transaction("UPDATE pt_raktar_mozgas_fej SET [tmp]=FALSE,[Sorszám]=" & nSorszam & ",[Bizonylat sorszáma]='" & cKovSorszam & "',[Bizonylat nettó érték]=" & SqlSzam(Sval(dtErtekOsszes.Rows(0)(0)), False) & ",[Bizonylat bruttó érték]=" & SqlSzam(Sval(dtErtekOsszes.Rows(0)(1)), False) & ",[Bizonylat ÁFA érték]=" & SqlSzam(Sval(dtErtekOsszes.Rows(0)(1)) - Sval(dtErtekOsszes.Rows(0)(0)), False) & " " &
                                "WHERE [id]=" & nMozgas_fej_id & " AND [tmp]=TRUE", -1, -1, False, "id")
        Next
        Return True
    End Function

    ''' <summary>
    ''' A four-character code gets a leading zero, so "1234" is looked up as "01234". The result is
    ''' the first matching item id, or 0 when none matches.
    ''' </summary>
    Public Function PenztariKod2tetelId(cPenztariKod As String) As Integer
        If cPenztariKod.Length = 4 Then cPenztariKod = "0" & cPenztariKod
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel WHERE [Pénztárgépen termékkód]='" & SqlT(cPenztariKod, -1, -1) & "' LIMIT 1", False, Nothing)
        If dt.Rows.Count = 1 Then
            Return dt.Rows(0)("id")
        Else
            Return 0
        End If
    End Function

End Module
