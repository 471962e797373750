' Shared helpers for number and date formatting, DBNull-aware value conversion, SQL fragments
' built from grid selections, and language-dependent fields on document header and item rows.
' Company checks compare the first eight characters of the tax number in the shared
' drPt_t_cegadatok row, which only CegJalleVel loads on demand. Other helpers convert and export
' files, driving the main form's progress bar through frm_Main_ref, and do simple HTTP reads.
' Several routines set On Error only when Fejlesztes() is False, so otherwise exceptions reach the
' caller.
Imports System.IO
Imports Devart.Data.PostgreSql

Partial Module pt
    ''' <summary>
    ''' Builds a custom format pattern from cNF_egesz; with lTizedes it appends a decimal point and
    ''' nTizedesekSzamaHaNemKetto zero placeholders, so the default gives two fixed decimals. Trim
    ''' drops any padding Format leaves.
    ''' </summary>
    Public Function StrSzam(x As Single, lTizedes As Boolean, Optional nTizedesekSzamaHaNemKetto% = 2) As String
        Dim cNum$ = cNF_egesz
        If lTizedes Then cNum$ = String.Concat(cNum$, ".", Repeat("0", nTizedesekSzamaHaNemKetto))
        StrSzam = Trim(Format(x, cNum$))
    End Function
    Public Function HonapUtolsoNapja(intMonth, intYear) As Date
        ' DateSerial normalises out-of-range parts: month+1 with day 0 steps back to the last day
        ' of intMonth. For month 12, month 13 rolls into January of the next year, and day 0 lands
        ' on 31 December. Leap years come out right without special handling.
        HonapUtolsoNapja = DateSerial(intYear, intMonth + 1, 0)
    End Function
    ''' <summary>
    ''' Returns a parenthesised OR list of equality tests, one per selected grid row. For two
    ''' selected rows with ids 5 and 9 the result is "([id]=5 OR [id]=9 ) ". With no selection it is
    ''' "() ".
    ''' </summary>
    Public Function WhereKijeloltSorokSzerint(ByRef ugrd As usr_datagridview, Optional ByVal cIDfieldName$ = "id") As String
        Dim retval$ = ""
        retval$ = retval$ & "("
        For i = 0 To ugrd.DataGridView1.SelectedRows.Count - 1
            retval$ = retval$ & "[" & cIDfieldName$ & "]=" & ugrd.GetIDFromSelectedRows(i, cIDfieldName$) & " "
            ' OR is written only between terms, never after the last one.
            If i < ugrd.DataGridView1.SelectedRows.Count - 1 Then retval$ = retval$ & "OR "
        Next
        retval$ = retval$ & ") "
        WhereKijeloltSorokSzerint = retval$
    End Function
    ''' <summary>
    ''' Both Nothing and DBNull map to Nothing, which is Date's default value. Anything else is
    ''' converted to Date on assignment, and non-date input raises a conversion error.
    ''' </summary>
    Public Function DVal(d) As Date
        If IsNothing(d) Then
            DVal = Nothing
        ElseIf IsDBNull(d) Then
            DVal = Nothing
        Else
            DVal = d
        End If
    End Function
    ''' <summary>
    ''' Fills the primary and secondary language columns from NyelfuggoErtek, using the header's
    ''' Nyelv1 and Nyelv2. It updates the header's payment-method texts and one item row. It can be
    ''' called with only the item id, and the header id is then looked up from that row.
    ''' </summary>
    Public Sub NyelvmezokbeallitasaBizonylaton(nPt_m_bizonylat_fej_id%, nPt_m_bizonylat_tetel_id%, Optional nSorrendTetel% = 0)
        'ha nullás bizonylat_fej_id estén csak nyelvi mezőket csak tételsorban töltsön fel
        If Not Fejlesztes() Then On Error GoTo hiba

        ' With neither id there is nothing to locate.
        If nPt_m_bizonylat_tetel_id = 0 And nPt_m_bizonylat_fej_id = 0 Then Exit Sub

        Dim dt As DataTable
        If nPt_m_bizonylat_fej_id = 0 Then 'ha nem adták meg a fej azonosítót, akkor először lekérdezzük
            dt = SQL.Sql2DataTable("SELECT [pt_m_bizonylat_fej_id] FROM pt_m_bizonylat_tetel WHERE [id]=" & nPt_m_bizonylat_tetel_id)
            ' A missing item row makes Rows(0) throw, which jumps to hiba only when the error
            ' handler was set.
            nPt_m_bizonylat_fej_id = dt.Rows(0).Item("pt_m_bizonylat_fej_id")
        End If

        'fejadatok lekérdezése
        Dim dtfej As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
        ' Without a header row the languages are unknown, so nothing is updated.
        If dtfej.Rows.Count = 0 Then Exit Sub

        Dim cNyelv1$ = dtfej.Rows(0).Item("Nyelv1")   'elsődleges nyelv (ez mindig ki van töltve)
        Dim cNyelv2$ = dtfej.Rows(0).Item("Nyelv2")    'másodlagos nyelv (ez nincs mindig)
        Dim cFizMod$ = dtfej.Rows(0).Item("Fizetési mód")
        Dim nPt_t_fizetesimod_id% = dtfej.Rows(0).Item("pt_t_fizetesimod_id")

        ' The header payment-method step runs only when no nSorrendTetel is passed; callers
        ' passing a nonzero value get only the item-row update.
        If nSorrendTetel% = 0 And nPt_m_bizonylat_fej_id > 0 Then 'hogy ne fussunk végtelen ciklusba
            'ha nem a bizonylatfej tétel nélküli során állunk (azt csak tételsor módosításakor kell újraszámolni), akkor kihagyjuk a bizonylatfej első tételsora előtt beállított sorrendi tételsor hibernálását
            'ide csak akkor jön, ha ez a rutin egy konkrét tétel módosítása/hozzáadása miatt fut le

            'fizetési mód nyelvi mezőinek feltöltése kézi módosítás után
            If cFizMod$ <> "" Then
                'csak akkor csináljuk meg ezt, ha már tudjuk a fizetési módot
                If cFizMod$ = "" Then 'ha nincs nyelvi mezőkészlet
                    SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Fizetési mód elsődleges]=[Fizetési mód],[Fizetési mód másodlagos]='' WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
                Else
                    ' Each lookup result goes through SqlT before being placed inside quotes. The
                    ' secondary-language lookup passes False as the fourth argument, while the
                    ' primary one keeps the default.
                    SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Fizetési mód elsődleges]='" & SqlT(NyelfuggoErtek("pt_t_fizetesimod", cNyelv1$, nPt_t_fizetesimod_id%)) & "',[Fizetési mód másodlagos]='" & SqlT(NyelfuggoErtek("pt_t_fizetesimod", cNyelv2$, nPt_t_fizetesimod_id%, False)) & "' WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
                End If
            End If
        End If

        'amikor egy konkrét tételsor változik...

        Dim dt_Tetel As DataTable
        ' In a header-only call the item id is 0, so normally no row matches and the next check
        ' ends the routine after the header step.
        dt_Tetel = SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_tetel WHERE id=" & nPt_m_bizonylat_tetel_id & " LIMIT 1")  'a konkrét tételsor lekérdezése
        If dt_Tetel.Rows.Count <> 1 Then Exit Sub
        With dt_Tetel.Rows(0)
            ' The primary lookups pass the row's own stored text (Tétel megnevezés, Mértékegység,
            ' ÁFA neve) as the fifth argument. The secondary ones pass none, except ÁFA neve,
            ' which passes "".
            SQL.Sql2Execute("UPDATE pt_m_bizonylat_tetel SET " &
                            "[Tétel megnevezés elsődleges]='" & SqlT(NyelfuggoErtek("pt_t_tetel", cNyelv1$, .Item("pt_t_tetel_id"), , .Item("Tétel megnevezés"))) & "'," &
                            "[Tétel megnevezés másodlagos]='" & SqlT(NyelfuggoErtek("pt_t_tetel", cNyelv2$, .Item("pt_t_tetel_id"), False)) & "'," &
                            "[Mértékegység elsődleges]='" & SqlT(NyelfuggoErtek("pt_t_mennyisegiegyseg", cNyelv1$, .Item("pt_t_mennyisegiegyseg_id"), , .Item("Mértékegység"))) & "'," &
                            "[Mértékegység másodlagos]='" & SqlT(NyelfuggoErtek("pt_t_mennyisegiegyseg", cNyelv2$, .Item("pt_t_mennyisegiegyseg_id"), False)) & "'," &
                            "[ÁFA neve elsődleges]='" & SqlT(NyelfuggoErtek("pt_t_afakulcs", cNyelv1$, .Item("pt_t_afakulcs_id"), , .Item("ÁFA neve"))) & "'," &
                            "[ÁFA neve másodlagos]='" & SqlT(NyelfuggoErtek("pt_t_afakulcs", cNyelv2$, .Item("pt_t_afakulcs_id"), False, "")) & "'" &
                            "WHERE id=" & .Item("id") & " " &
                            "LIMIT 1")
        End With
        ' Keeps the normal path from falling into the handler below.
        Exit Sub
' The handler is reached only if Fejlesztes() was False at entry, so normally no message appears.
' Err is cleared and the caller sees an ordinary return.
hiba:   If Fejlesztes() Then HibaUz("NyelvmezokbeallitasaBizonylaton", Err().GetException, False, True, False, "")
        Err().Clear()
    End Sub
    ''' <summary>
    ''' Same as DVal for DBNull. Nothing needs no separate test, because it converts to Date's
    ''' default value anyway.
    ''' </summary>
    Public Function DatumVagySemmi(d) As Date
        If IsDBNull(d) Then
            DatumVagySemmi = Nothing
        Else
            DatumVagySemmi = d
        End If
    End Function
    ''' <summary>
    ''' Produces an SQL literal: an unquoted NULL for DBNull, otherwise the SqlDatum text wrapped in
    ''' single quotes. Nothing is not DBNull, so it goes to SqlDatum.
    ''' </summary>
    Public Function DatumVagyNULL(d) As String
        If IsDBNull(d) Then
            DatumVagyNULL = "NULL"
        Else
            DatumVagyNULL = "'" & SQL.SqlDatum(d) & "'"
        End If
    End Function
    ''' <summary>
    ''' Only this check loads the company row when it is missing; the other tax-number checks read
    ''' drPt_t_cegadatok directly, so they need it loaded first. CegZaldavik is the exception and
    ''' returns False instead. Each check compares only the first 8 characters of Adószám.
    ''' </summary>
    Public Function CegJalleVel()
        If IsNothing(drPt_t_cegadatok) Then drPt_t_cegadatok_ini()
        ' Accepts either of two prefixes; a match on either returns True.
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "26323590" Or SLeft(drPt_t_cegadatok("Adószám"), 8) = "23475636" Then
            CegJalleVel = True
        Else
            CegJalleVel = False
        End If
    End Function
    Public Function CegVelrimex() As Boolean
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "32926099" Or SLeft(drPt_t_cegadatok("Adószám"), 8) = "13235178" Then
            CegVelrimex = True
        Else
            CegVelrimex = False
        End If
    End Function
    Public Function CegCalvaVo() As Boolean
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "30440777" Then
            CegCalvaVo = True
        Else
            CegCalvaVo = False
        End If
    End Function
    Public Function CegZaltaVan() As Boolean
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "14131778" Then
            CegZaltaVan = True
        Else
            CegZaltaVan = False
        End If
    End Function
    Public Function SolviTro() As Boolean
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "12758339" Then
            SolviTro = True
        Else
            SolviTro = False
        End If
    End Function
    Public Function CegJalvora() As Boolean
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "13521705" Or SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "10326305" Then
            CegJalvora = True
        Else
            CegJalvora = False
        End If
    End Function
    Public Function CegMinelio() As Boolean
        ' Also True when the open PostgreSQL database has this name, whatever the tax number is.
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "10504385" Or SQL.PGcon.Database = "pt_most_minelio" Then
            CegMinelio = True
        Else
            CegMinelio = False
        End If
    End Function
    Public Function PrireDex() As Boolean
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "27035218" Then
            PrireDex = True
        Else
            PrireDex = False
        End If
    End Function
    Public Function CegRalraNor() As Boolean
        ' Also True whenever Fejlesztes() is True, regardless of the stored tax number.
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "24295743" Or Fejlesztes() Then
            CegRalraNor = True
        Else
            CegRalraNor = False
        End If
    End Function
    Public Function CegBrilaRia() As Boolean
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "68030818" Then
            CegBrilaRia = True
        Else
            CegBrilaRia = False
        End If
    End Function
    ''' <summary>
    ''' Declared without a return type, so the Boolean is returned as Object.
    ''' </summary>
    Public Function CegBrileVan()
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "25219676" Then
            CegBrileVan = True
        Else
            CegBrileVan = False
        End If
    End Function
    Public Function CegNorveLin() As Boolean
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "23143856" Then
            CegNorveLin = True
        Else
            CegNorveLin = False
        End If
    End Function
    Public Function CegObnoVik() As Boolean
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "25403321" Then
            CegObnoVik = True
        Else
            CegObnoVik = False
        End If
    End Function
    Public Function CegLordaZo() As Boolean
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "22688983" Then
            CegLordaZo = True
        Else
            CegLordaZo = False
        End If
    End Function
    Public Function CegAlviVo() As Boolean
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "11740717" Then
            CegAlviVo = True
        Else
            CegAlviVo = False
        End If
    End Function
    Public Function CegZaldavik() As Boolean
        If IsNothing(drPt_t_cegadatok) Then Return False
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "14319813" Then
            CegZaldavik = True
        Else
            CegZaldavik = False
        End If
    End Function
    Public Function CegQuaviNix() As Boolean
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "13681249" Then
            CegQuaviNix = True
        Else
            CegQuaviNix = False
        End If
    End Function
    Public Function CegJalsaVia()
        If SLeft(drPt_t_cegadatok.Item("Adószám"), 8) = "11397278" Then
            CegJalsaVia = True
        ElseIf SQL.PGcon.Database = "pt_most_jalsavia" Then
            CegJalsaVia = True
        Else
            CegJalsaVia = False
        End If
    End Function
    ''' <summary>
    ''' Rewrites the file in place with its Base64-decoded bytes. If the text is not valid Base64,
    ''' the file's own bytes are read back and written unchanged, so calling it twice is harmless.
    ''' </summary>
    Public Sub FileBase642Eredeti(cBase64FormatumuFileneve$)
        Dim cTartalom$ = File.ReadAllText(cBase64FormatumuFileneve$)
        Dim b() As Byte
        Try
            b = Convert.FromBase64String(cTartalom$)
        Catch ex As Exception
            b = File.ReadAllBytes(cBase64FormatumuFileneve$)  'base64 nem sikerült, valószínüleg eredeti fájl
        End Try
        ' Releases the possibly large text before the write.
        cTartalom$ = ""
        Dim fs As FileStream
        ' Truncate empties the existing file but keeps it, so the file must already exist.
        fs = New FileStream(cBase64FormatumuFileneve$, FileMode.Truncate)
        ' UBound+1 is the byte count; an empty decode gives UBound -1 and writes nothing.
        fs.Write(b, 0, UBound(b, 1) + 1)
        fs.Close()
    End Sub
    Public Function DatumOraPercMp(Optional dIdopont As Date = Nothing) As String
        ' An omitted argument arrives as Date's default, whose Year is 1, and this is taken as
        ' "use the current time".
        If dIdopont.Year = 1 Then dIdopont = Now
        ' yyyyMMddHHmmss gives 14 digits with 24-hour hours, so the results sort correctly as
        ' text.
        DatumOraPercMp = Format(dIdopont, "yyyyMMddHHmmss")
    End Function
    Public Function HaNemUresSzoveg(cElotte$, cLehetHogyUres$, cUtana$) As String
        Dim cRet$ = ""
        ' The prefix and suffix appear only around non-blank text, so empty parts leave no stray
        ' separators. For example, ("(", "", ")") returns "".
        If Strim(cLehetHogyUres) <> "" Then cRet$ = cElotte$ & cLehetHogyUres$ & cUtana$
        HaNemUresSzoveg = cRet$
    End Function
    Public Function RoundUp(value As Double, decimals As Integer) As Double
        Dim power As Double = 10 ^ decimals
        ' Ceiling rounds toward positive infinity. For example, 2.341 with 2 decimals gives
        ' ceil(234.1)=235, which is 2.35. For -2.349 it gives ceil(-234.9)=-234, which is -2.34.
        RoundUp = Math.Ceiling(value * power) / power
    End Function
    ''' <summary>
    ''' Writes a tab-separated text file in UTF-8: one header line of column names, then one line
    ''' per row, each ending in CRLF. Returns True on success and False after reporting an error.
    ''' </summary>
    Public Function DataTable2File(dt As DataTable, cFileName$) As Boolean
        If Not Fejlesztes() Then On Error GoTo hiba

        ' False overwrites any existing file instead of appending.
        Dim sw As New System.IO.StreamWriter(cFileName$, False, System.Text.Encoding.UTF8)
        ' First we will write the headers.
        Dim iColCount = dt.Columns.Count
        For i As Integer = 0 To iColCount - 1 Step 1
            sw.Write(dt.Columns(i).ColumnName)
            If i < iColCount - 1 Then
                sw.Write(vbTab)
            Else
                sw.Write(vbCrLf)
            End If
        Next

        ' Now write all the rows.
        frm_Main_ref.ProgressBarStart(dt.Rows.Count, cFileName$ & "...")
        For i As Integer = 0 To dt.Rows.Count - 1 Step 1
            frm_Main_ref.ProgressBarLepj()
            For j As Integer = 0 To iColCount - 1 Step 1
                Dim cValue$
                If IsDBNull(dt.Rows(i).Item(j)) Then
                    cValue$ = ""
                Else
                    ' CRLF inside a value becomes "*" and tabs are removed, so each record stays
                    ' on one line and the columns don't shift.
                    cValue$ = Replace(dt.Rows(i).Item(j), vbCrLf, "*")  'a \r\n szóközt biztos nem lehet, mert a CSV-ben majd elszaporodnak a sortöredések...
                    cValue$ = Replace(cValue$, vbTab, "")
                End If

                sw.Write(cValue$)
                If j < iColCount - 1 Then
                    sw.Write(vbTab)
                Else
                    sw.Write(vbCrLf)
                End If
            Next
        Next i
        sw.Close()
        frm_Main_ref.ProgressBarStop("")
        ' Returns before the handler, which must not run on success.
        Return True
' The handler stops the progress bar and closes the writer so the file isn't left locked.
hiba:   frm_Main_ref.ProgressBarStop("")
        If Not IsNothing(sw) Then sw.Close()
        HibaUz(Err().Description, Err().GetException)
        DataTable2File = False
    End Function
    ''' <summary>
    ''' Sums quantity, net and gross values of pt_pzt_nyugta rows for the inclusive period, grouped
    ''' by the item fields, and exports them through DataTable2File. A till id of 0 means all tills.
    ''' cFajlNeve is ByRef, so the caller gets back the generated path.
    ''' </summary>
    Public Function Penztarbizonylatok2Fajlba(dTol As Date, dIg As Date, Optional ByRef cFajlNeve$ = "", Optional nPt_t_penztargep_id% = 0) As Boolean
        If Not Fejlesztes() Then On Error GoTo hiba

        ' The default name goes to TEMP and includes both period ends and the database name, so
        ' exports for different databases or periods don't overwrite each other.
        If cFajlNeve$ = "" Then cFajlNeve$ = Environ("TEMP") & "\nyugtatetelek_idoszakra_osszesitve_" & Format(dTol, "yyyMMddHHmm") & "_" & Format(dIg, "yyyMMddHHmm") & "_" & SQL.PGcon.Database & ".csv"

        Dim cTetelmezokUrites$ = "[Tétel megnevezés],[Vonalkód],[Mértékegység],[ÁFA kulcs],[ÁFA neve] "

        ' Pénznem is the constant 'HUF' and Dátum is the query time, not a receipt date.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT " & cTetelmezokUrites$ &
                                                    ",'HUF' AS [Pénznem],NOW() AS [Dátum],SUM([Mennyiség]) AS [Mennyiség], SUM([Nettó érték]) AS [Nettó érték],SUM([Bruttó érték]) AS [Bruttó érték] " &
                                                    "FROM pt_pzt_nyugta " &
                                                    "WHERE [Nyugta kelt]>='" & SQL.SqlDatum(dTol) & "' AND [Nyugta kelt]<='" & SQL.SqlDatum(dIg) & "' " & IIf(nPt_t_penztargep_id = 0, "", "AND [pt_t_penztargep_id]=" & nPt_t_penztargep_id) & " " &
                                                    "GROUP BY " & cTetelmezokUrites$ & ",[Pénznem]")

        Penztarbizonylatok2Fajlba = DataTable2File(dt, cFajlNeve$)
        Exit Function
hiba:   HibaUz("Penztarbizonylatok2Fajlba nem sikerült", Err().GetException)
        Penztarbizonylatok2Fajlba = False
    End Function
    ''' <summary>
    ''' Checks only the direct children of each tab page, not nested containers. It compares both
    ''' texts after UA and returns the first match in tab and control order, or Nothing.
    ''' </summary>
    Public Function GetControlByText(cText$, tc As TabControl) As Control
        cText$ = UA(cText$)
        For o As Integer = 0 To tc.TabPages.Count - 1
            For i As Integer = 0 To tc.TabPages.Item(o).Controls.Count - 1
                Dim ctrl As Control = tc.TabPages.Item(o).Controls.Item(i)
                If UA(ctrl.Text) = cText Then Return ctrl
            Next i
        Next o
        Return Nothing
    End Function
    ''' <summary>
    ''' Orders the item columns as follows: the configured selection column (default "Megnevezés")
    ''' first, then Vonalkód and Cikkszám if enabled and not already first, then Megnevezés if
    ''' absent, and "Tétel ID" always last. For example, with setting "Vonalkód", barcode on and
    ''' article number off, the result is {"Vonalkód","Megnevezés","Tétel ID"}.
    ''' </summary>
    Public Function BeallitottTetelMezokTombbe() As String() 'az íráskor látható oszlopok
        Dim retval$() = Nothing
        ' ReDim Preserve on Nothing creates a one-element array.
        ReDim Preserve retval$(0)
        retval$(0) = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor", "Megnevezés")
        ' The setting value is used directly as a Boolean condition.
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VonalkodHasznalata", "") Then
            If retval$(0) <> "Vonalkód" Then
                ReDim Preserve retval$(UBound(retval$, 1) + 1)
                retval$(UBound(retval$)) = "Vonalkód"
            End If
        End If
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata", "") Then
            If retval$(0) <> "Cikkszám" Then
                ReDim Preserve retval$(UBound(retval$, 1) + 1)
                retval$(UBound(retval$)) = "Cikkszám"
            End If
        End If
        ' Guarantees Megnevezés appears exactly once.
        Dim lVanO As Boolean = False
        For i As Integer = 0 To UBound(retval$)
            If retval$(i) = "Megnevezés" Then lVanO = True : Exit For
        Next
        If lVanO = False Then
            ReDim Preserve retval$(UBound(retval$, 1) + 1)
            retval$(UBound(retval$)) = "Megnevezés"
        End If
        ReDim Preserve retval$(UBound(retval$, 1) + 1)
        retval$(UBound(retval$)) = "Tétel ID"
        Return retval$
    End Function
    Public Function IrhatoKonyvtar(cDir$) As Boolean
        ' Writability is proved by creating and deleting a probe file. Any exception, including
        ' access denial, yields False.
        If Not Directory.Exists(cDir$) Then Return False
        Dim cTempfile$ = Path.Combine(cDir$, "zaldavik_teszt.tmp")
        Try
            ' A leftover probe file from an earlier run is removed first.
            If File.Exists(cTempfile$) Then File.Delete(cTempfile$)
            Dim fs As FileStream = File.Create(cTempfile$)
            fs.Close()
            File.Delete(cTempfile$)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' A GET returns the response body. A POST sends form-encoded data, discards the response, and
    ''' returns "". Failures also return "", showing a message unless lSilent, so callers can't tell
    ''' an empty answer from an error.
    ''' </summary>
    Public Function ReadUrl2String(cURL$, Optional cPostdata$ = "", Optional lSilent As Boolean = False) As String
        On Error GoTo hiba
        Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(cURL$)
        ' The 3000 ms timeout applies to both GET and POST.
        request.Timeout = 3000
        Dim response As System.Net.WebResponse
        If cPostdata$ <> "" Then
            ' Default credentials are attached only to POST requests.
            request.Credentials = System.Net.CredentialCache.DefaultCredentials
            request.Method = "POST"
            Dim the_bytedata() As Byte = String2ByteArray(cPostdata$)
            ' ContentLength must be the byte count of the encoded data, not the string length.
            request.ContentLength = the_bytedata.Length
            request.ContentType = "application/x-www-form-urlencoded"
            Dim requestStream As Stream = request.GetRequestStream()
            requestStream.Write(the_bytedata, 0, the_bytedata.Length)
            requestStream.Close()
            Dim responsedummy As System.Net.WebResponse = request.GetResponse()
            Dim responseStream As Stream = responsedummy.GetResponseStream()
            responseStream.Close()
            responsedummy.Close()
            'itt már nem kérdezem meg hogy mi jött vissza értékként, mert ePos esetében mindig üres :(
            Return ""
        Else
            response = request.GetResponse()
            Dim reader As New StreamReader(response.GetResponseStream())
            Return reader.ReadToEnd()
        End If
hiba:
        If Not lSilent Then HibaUz("Webes lekérés nem sikerült: " & cURL$, Err().GetException)
        Return ""
    End Function
    ''' <summary>
    ''' GET only, with no timeout setting and no error handling, so exceptions go straight to the
    ''' caller.
    ''' </summary>
    Public Function ReadUrl2String_eredeti_post_nelkul(cURL) As String
        Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(cURL)
        Dim response As System.Net.WebResponse = request.GetResponse()
        Dim reader As New StreamReader(response.GetResponseStream())
        Dim sResponse As String = reader.ReadToEnd()
        Return sResponse
    End Function
    ''' <summary>
    ''' Returns the first column of each row after Strim. An empty table gives Nothing rather than
    ''' an empty array, so callers must test for Nothing.
    ''' </summary>
    Public Function DataTable2ArrayStr(dt As DataTable) As String()
        Dim a$()
        If dt.Rows.Count > 0 Then
            ReDim a$(dt.Rows.Count - 1)
            For i As Integer = 0 To dt.Rows.Count - 1 Step 1
                a$(i) = Strim(dt.Rows(i).Item(0))
            Next
        Else
            a$ = Nothing
        End If
        Return a$
    End Function
End Module
