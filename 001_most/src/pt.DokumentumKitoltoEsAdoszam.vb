' Helpers for document numbering, template printing, tax numbers and several small jobs.
' DokukitoltoMezok_feltoltese fills the four module-level field-name arrays from database column
' captions, and DokumentumNyomtatasSablonAlapjan calls it before each print. It then replaces
' every "<field name>" placeholder in a stored RTF template with the matching value from one
' record. Several routines build sequence numbers from the current MAX of a numbering column.
' Others check tax numbers locally or through the NAV online service.
Partial Module pt

    ''' <summary>
    ''' Passed to VanIlyenModul to decide whether custom fields are added to the customer field
    ''' list.
    ''' </summary>
    Public Const nModul_DokumentKitolto As Integer = 52


    ''' <summary>
    ''' Field names offered as template placeholders, one array per data source. Each is rebuilt by
    ''' DokukitoltoMezok_feltoltese: table columns come first in sorted order, then an optional
    ''' "---" separator and the custom fields.
    ''' </summary>
    Public aDokukitoltoMezok_pt_t_ugyfel() As String
    Public aDokukitoltoMezok_pt_t_tetel() As String
    Public aDokukitoltoMezok_pt_m_bizonylat_fej() As String
    Public aDokukitoltoMezok_pt_v_sz_bejelentetthiba() As String

    ''' <summary>
    ''' Format used for the "&lt;Dokumentum nyomtatásának dátuma és időpontja&gt;" placeholder when
    ''' printing.
    ''' </summary>
    Public Const cDatumFormat_Idovel As String = "yyyy.MM.dd HH:mm"

    ''' <summary>
    ''' Returns the next warehouse document number in two forms: as a number and as 7-digit
    ''' zero-padded text. The text gets a "year/" prefix when the warehouse row asks for it.
    ''' </summary>
    Public Sub KovetkezoRaktarbizonylatSorszam(nPt_t_raktar_id As Integer, ByRef nSorszam As Integer, ByRef cSorszam As String, Optional ByVal dDatum As DateTime = Nothing)
        Dim dt As DataTable

        ' Static cache of the warehouse row, shared between calls. It is queried again only when a
        ' different warehouse id is asked for.
        Static dtPt_t_raktarak As DataTable = Nothing

        ' A Nothing date defaults to now, and only its year is used for the prefix.
        If dDatum = Nothing Then dDatum = Now

        If IsNothing(dtPt_t_raktarak) Then
            dtPt_t_raktarak = SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE [id]=" & nPt_t_raktar_id & " LIMIT 1")
        Else
            If dtPt_t_raktarak.Rows(0)("id") <> nPt_t_raktar_id Then
                dtPt_t_raktarak = SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE [id]=" & nPt_t_raktar_id & " LIMIT 1")
            End If
        End If

        ' Only non-temporary headers for this warehouse count. When none exist, numbering starts
        ' from the warehouse's configured first number.
        dt = SQL.Sql2DataTable("SELECT MAX([Sorszám]) FROM pt_raktar_mozgas_fej WHERE [tmp]=false AND [Alap pt_t_raktarak_id]=" & nPt_t_raktar_id)
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then
            nSorszam = dtPt_t_raktarak.Rows(0)("Első raktárbizonylat sorszáma")
        Else
            nSorszam = Sval(dt.Rows(0)(0)) + 1
        End If
        ' Eight zeros are put in front and the last 7 characters are kept. For example, 42 becomes
        ' "0000000042" and then "0000042".
        cSorszam = SRight("00000000" & nSorszam, 7)

        If dtPt_t_raktarak.Rows(0)("Sorszám előtt az év") Then
            cSorszam = Year(dDatum) & "/" & cSorszam
        End If

    End Sub

    ''' <summary>
    ''' The date string is parsed by Convert.ToDateTime under the current culture. The time is then
    ''' added as hours and minutes taken from cIdo.
    ''' </summary>
    Public Function Str2DateTime(ByVal cDatum As String, Optional ByVal cIdo As String = "00:00") As DateTime
        'A paraméterként kapott string formátum szerint kerül átalakításra dátum értékké
        'yy.MM.dd'vagy 'yyyy.MM.dd'

        On Error GoTo Hiba

        If Strim(cDatum, "", False) = "" Then
            Err.Raise(1, , "cDatum értéke nem lehet üres.")
        End If

        Dim dDatum As DateTime
        Dim cDatum0 As String

        cDatum0 = cDatum
        ' Spaces are removed first, so the length check below sees only the date characters.
        cDatum = Replace(cDatum, " ", "")
        ' A two-digit-year form such as "yy.MM.dd" has 8 characters, so "20" is put in front to
        ' make a four-digit year.
        If cDatum.Length <= 9 Then
            cDatum = "20" & cDatum
        End If
        dDatum = Convert.ToDateTime(cDatum)
        If cIdo <> "" Then
            ' The first two characters give the hours and the last two the minutes, so "08:30"
            ' adds 8 hours and 30 minutes.
            dDatum = dDatum.AddHours(Sval(SLeft(cIdo, 2)))
            dDatum = dDatum.AddMinutes(Sval(SRight(cIdo, 2)))
        End If
        Return dDatum
Hiba:
        HibaUz("Karakterlánc dátummá alakítása sikertelen, dátum: '" & cDatum0 & "'", Err.GetException)
    End Function

    ''' <summary>
    ''' Each block reads an empty result (LIMIT 0) only to get the column captions. It then strips
    ''' the technical columns and sorts the rest.
    ''' </summary>
    Public Sub DokukitoltoMezok_feltoltese()
        'Tábla egyedi mezők és dokumentum kitöltő mezők feltöltése
        Dim i As Integer
        Dim dt As DataTable

        'pt_t_ugyfel
        dt = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel LIMIT 0")
        ReDim aDokukitoltoMezok_pt_t_ugyfel(dt.Columns.Count - 1)
        For i = 0 To dt.Columns.Count - 1
            aDokukitoltoMezok_pt_t_ugyfel(i) = dt.Columns(i).Caption
        Next
        dt.Dispose()
        Call DokukitoltoMezok_feltoltese_feleslegesek_torlese(aDokukitoltoMezok_pt_t_ugyfel)

        'Egyedi mezők
        If VanIlyenModul(nModul_DokumentKitolto, False) Then
            ' Custom fields are appended after the filter-and-sort step, so they keep the query's
            ' name order after the "---" separator. Each gets the table's custom-field prefix.
            dt = SQL.Sql2DataTable("SELECT [Mező neve] FROM pt_x_egyedimezo WHERE [Tábla neve]='pt_t_ugyfel'ORDER BY [Mező neve]")
            If dt.Rows.Count > 0 Then
                ReDim Preserve aDokukitoltoMezok_pt_t_ugyfel(UBound(aDokukitoltoMezok_pt_t_ugyfel) + 1)
                aDokukitoltoMezok_pt_t_ugyfel(UBound(aDokukitoltoMezok_pt_t_ugyfel)) = "---"
                For i = 0 To dt.Rows.Count - 1
                    ReDim Preserve aDokukitoltoMezok_pt_t_ugyfel(UBound(aDokukitoltoMezok_pt_t_ugyfel) + 1)
                    aDokukitoltoMezok_pt_t_ugyfel(UBound(aDokukitoltoMezok_pt_t_ugyfel)) = EgyediMezoPrefixe("pt_t_ugyfel") & Strim(dt.Rows(i)("Mező neve"))
                Next
            End If
        End If

        'pt_t_tetel
        dt = SQL.Sql2DataTable("SELECT * FROM pt_t_tetel LIMIT 0")
        ReDim aDokukitoltoMezok_pt_t_tetel(dt.Columns.Count - 1)
        For i = 0 To dt.Columns.Count - 1
            aDokukitoltoMezok_pt_t_tetel(i) = dt.Columns(i).Caption
        Next
        Call DokukitoltoMezok_feltoltese_feleslegesek_torlese(aDokukitoltoMezok_pt_t_tetel)

        'Egyedi mezők
        dt = SQL.Sql2DataTable("SELECT [Mező neve] FROM pt_x_egyedimezo WHERE [Tábla neve]='pt_t_tetel'ORDER BY [Mező neve]")
        If dt.Rows.Count > 0 Then
            ReDim Preserve aDokukitoltoMezok_pt_t_tetel(UBound(aDokukitoltoMezok_pt_t_tetel) + 1)
            aDokukitoltoMezok_pt_t_tetel(UBound(aDokukitoltoMezok_pt_t_tetel)) = "---"
            For i = 0 To dt.Rows.Count - 1
                ReDim Preserve aDokukitoltoMezok_pt_t_tetel(UBound(aDokukitoltoMezok_pt_t_tetel) + 1)
                aDokukitoltoMezok_pt_t_tetel(UBound(aDokukitoltoMezok_pt_t_tetel)) = EgyediMezoPrefixe("pt_t_tetel") & Strim(dt.Rows(i)("Mező neve"))
            Next
        End If


        'pt_t_bizonylat_fej
        dt = SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_fej LIMIT 0")
        ReDim aDokukitoltoMezok_pt_m_bizonylat_fej(dt.Columns.Count - 1)
        For i = 0 To dt.Columns.Count - 1
            aDokukitoltoMezok_pt_m_bizonylat_fej(i) = dt.Columns(i).Caption
        Next
        Call DokukitoltoMezok_feltoltese_feleslegesek_torlese(aDokukitoltoMezok_pt_m_bizonylat_fej)

        'pt_v_sz_bejelentetthiba
        dt = SQL.Sql2DataTable("SELECT * FROM pt_v_sz_bejelentetthiba LIMIT 0")
        ReDim aDokukitoltoMezok_pt_v_sz_bejelentetthiba(dt.Columns.Count - 1)
        For i = 0 To dt.Columns.Count - 1
            aDokukitoltoMezok_pt_v_sz_bejelentetthiba(i) = dt.Columns(i).Caption
        Next
        Call DokukitoltoMezok_feltoltese_feleslegesek_torlese(aDokukitoltoMezok_pt_v_sz_bejelentetthiba)
        dt.Dispose()

    End Sub

    ''' <summary>
    ''' Keeps only names whose UA form does not end in "TMP", " ID", "_ID", "_EID" or " SID" and is
    ''' not "ID". The kept names are sorted and replace the caller's array.
    ''' </summary>
    Private Sub DokukitoltoMezok_feltoltese_feleslegesek_torlese(ByRef a() As String)
        Dim b() As String = Nothing
        Dim i As Integer
        For i = 0 To UBound(a)
            If SRight(UA(a(i), -1), 3) <> "TMP" And UA(a(i), -1) <> "ID" And SRight(UA(a(i), -1), 3) <> " ID" And SRight(UA(a(i), -1), 3) <> "_ID" And SRight(UA(a(i), -1), 4) <> "_EID" And SRight(UA(a(i), -1), 4) <> " SID" Then
                If IsNothing(b) Then
                    ReDim b(0)
                Else
                    ReDim Preserve b(UBound(b) + 1)
                End If
                b(UBound(b)) = a(i)
            End If
        Next
        System.Array.Sort(Of String)(b)
        a = b
    End Sub

    ''' <summary>
    ''' Loads the named template and refreshes the field lists. It picks the source view by the
    ''' template's "BizonylatAlapja id" (1 to 4), reads record nRekord_ID, and shows the filled RTF
    ''' in a preview form.
    ''' </summary>
    Public Sub DokumentumNyomtatasSablonAlapjan(cDokumentumSablonElnevezese As String, nRekord_ID As Integer)
        'Paraméterként átadott banév és Rekord_id alapján előállítja a nyomtatási formátumot
        If Fejlesztes() = False Then
            On Error GoTo Hiba
        End If
        ' Record id 0 means no record is selected, and nothing is printed.
        If nRekord_ID = 0 Then Exit Sub

        Dim i As Integer
        Dim cMezoSorszamok() As String = Nothing
        Dim cTablaNev As String = ""
        Dim dt1 As DataTable
        Dim dt2 As DataTable

        dt1 = SQL.Sql2DataTable("SELECT * FROM pt_t_dokumentum_sablon WHERE [Dokumentum sablon elnevezése]='" & SqlT(cDokumentumSablonElnevezese) & "' LIMIT 1")

        ' Called on every print so custom fields added since the last run appear as placeholders.
        Call DokukitoltoMezok_feltoltese()
        Select Case dt1.Rows(0)("BizonylatAlapja id")
            Case 1
                ' Customer data is read from the pt_v_t_ugyfel view, while the names come from the
                ' pt_t_ugyfel table. VanIlyenMezo below skips any name the view lacks.
                cTablaNev = "pt_v_t_ugyfel"
                cMezoSorszamok = aDokukitoltoMezok_pt_t_ugyfel
            Case 2
                cTablaNev = "pt_t_tetel"
                cMezoSorszamok = aDokukitoltoMezok_pt_t_tetel
            Case 3
                cTablaNev = "pt_v_m_bizonylat_fej"
                cMezoSorszamok = aDokukitoltoMezok_pt_m_bizonylat_fej
            Case 4
                cTablaNev = "pt_v_sz_bejelentetthiba"
                cMezoSorszamok = aDokukitoltoMezok_pt_v_sz_bejelentetthiba
            Case Else
                Err.Raise(1, , "Ismeretlen bizonylat alapadat forrás ID: " & dt1.Rows(0)("BizonylatAlapja id"))
        End Select
        dt2 = SQL.Sql2DataTable("SELECT * FROM " & cTablaNev & " WHERE [id]=" & nRekord_ID & " LIMIT 1")

        Dim cRtfSzoveg As String = Sql2Rtf(dt1.Rows(0)("Formázott szöveg"))
        Dim cTmp As String
        Dim frm As New frm_x_RtfNyomtat

        frm.Usr_RichTextBox1.RichTextBox1.Rtf = cRtfSzoveg

        If dt2.Rows.Count > 0 Then
            For i = 0 To UBound(cMezoSorszamok)
                ' The "---" separator is never treated as a placeholder. Each remaining name
                ' replaces every "<name>" tag with the record's trimmed value.
                If Strim(cMezoSorszamok(i), "", False) <> "---" And SQL.VanIlyenMezo(dt2, cMezoSorszamok(i)) Then
                    frm.Usr_RichTextBox1.SzovegCsere("<" & cMezoSorszamok(i) & ">", Strim(dt2.Rows(0)(cMezoSorszamok(i))))
                End If
            Next
        End If

        'Dátum és idő kitöltése:
        cTmp = Format(Snow, cDatumFormat_Idovel)
        frm.Usr_RichTextBox1.SzovegCsere("<Dokumentum nyomtatásának dátuma és időpontja>", cTmp)
        cTmp = Format(Snow, cDatumFormat)
        frm.Usr_RichTextBox1.SzovegCsere("<Dokumentum nyomtatásának dátuma>", cTmp)
        cTmp = Strim(dtPt_v_t_felhasznalo.Rows(0)("Név"))
        frm.Usr_RichTextBox1.SzovegCsere("<Dokumentumot nyomtató felhasználó neve>", cTmp)

        frm.Text = cDokumentumSablonElnevezese
        ' Puts the caret at the start so the preview opens at the top of the document.
        frm.Usr_RichTextBox1.RichTextBox1.Select(0, 0)
        ShowForm(frm, Nothing, frm_Main_ref, Nothing, True, True)
        Exit Sub
Hiba:
        HibaUz("A dokumentum összeállítása nem lehetséges.", Err.GetException)
    End Sub

    ''' <summary>
    ''' Removes "%" and looks the name up in a fixed list, returning its 1-based position. For
    ''' example, "27%" becomes "27", which is at index 2, so the result is 3. An unknown name falls
    ''' through the loop into Hiba, shows a warning and returns 0.
    ''' </summary>
    Public Function Micra_AfaNeve2PztAfakod(ByVal cAfaneve As String) As Integer
        'A függvény egy ÁFA nevet vár (pl. 27% vagy AJT) és viszsaadja a pénztárgép illesztő
        'szoftvervonatkozó ÁFA kulcsának sorszámát. 

        On Error GoTo Hiba

        Dim afaLista() As String = {"5", "18", "27", "AJT", "TAM"}
        Dim i As Integer
        Dim s As String = UCase(Replace(cAfaneve, "%", ""))

        For i = 0 To UBound(afaLista)
            If afaLista(i) = s Then
                Return i + 1
            End If
        Next
Hiba:
        MsgBox(cAfaneve & " áfakulcsot a pénztárgép illesztő szoftvere nem ismreri ", MsgBoxStyle.Exclamation)
        Return 0
    End Function

    ''' <summary>
    ''' Drops only the leading zeros. For example, "00102" gives "102", and an all-zero code gives
    ''' "".
    ''' </summary>
    Public Function Micra_Gyorskod(cVonalkod As String) As String
        Dim i As Integer
        Dim l As Boolean = False
        Dim s As String = ""

        For i = 1 To cVonalkod.Length
            If cVonalkod(i - 1) = "0" And l = False Then
            Else
                l = True
                s = s & cVonalkod(i - 1)
            End If
        Next
        Return s
    End Function

    ''' <summary>
    ''' A value outside the control's Minimum and Maximum raises an error, which is cleared. The
    ''' control then keeps its old value.
    ''' </summary>
    Public Sub NudSetValue(ByRef nud As NumericUpDown, nValue As Double)

        On Error GoTo Hiba

        If CDbl(nud.Value) <> nValue Then
            nud.Value = nValue
        End If
Hiba:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns False only when the user agrees to upgrade, and in that case the process exits.
    ''' Otherwise it returns True.
    ''' </summary>
    Public Function PostgreSqlUpdateSzukseges() As Boolean
        Dim dt As DataTable
        Dim cVer As String

        dt = SQL.Sql2DataTable("SELECT version()")
        cVer = dt.Rows(0)(0)
        dt.Dispose()
        ' A version() result such as "PostgreSQL 9.3.4, compiled by ..." is cut at the first comma
        ' and then after the first space, leaving "9.3.4".
        cVer = Mid(cVer, 1, InStr(cVer, ",") - 1) 'PostgreSQL 9.3.4 utáni levágása
        cVer = Mid(cVer, InStr(cVer, " ") + 1, 99) 'PostgreSQL leívágása

        If Verzio2Szam(cVer) < Verzio2Szam("9.3.4") Then
            Dim StartPath As String
            Dim cUzenet As String
            cUzenet = "A ZaldaVik MOST működését biztosító adatbázis motor frissítésre szorul." & vbCrLf &
                "Biztonsági mentés készítése és adatbázis motor frissítése indulhat?"
            If MsgBox(cUzenet, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Adatbázis motor frissítése") = vbYes Then
                ' The backup name includes the database name and a weekday number from 1 to 7,
                ' with Sunday as 7. Replacing "\\" collapses a doubled backslash when LOCALAPPDATA
                ' ends with one.
                StartPath = Replace(Environ("LOCALAPPDATA") & "\zaldavik_adatbazismotorfrissites_" & SQL.PGcon.Database & "_" & IIf(Now.DayOfWeek = DayOfWeek.Sunday, 7, Now.DayOfWeek) & ".mostbak", "\\", "\")
                SQL.AdatbazisMentese(StartPath, "Mentés ide: " & StartPath)
                Dim fileDownloader = New cls_FileDownloader("https://updates.example/download/telepito.exe")
                Dim file = fileDownloader.DownloadStart()

                ' clean the old app instance and install the newest version
                Dim szInstallerOptions = "/SILENT /CLOSEAPPLICATIONS /DIR='" + Application.StartupPath + "' /TYPE='szerver'"
                ' Single quotes let the option string be written without escaping, and they become
                ' the double quotes the installer command line needs.
                szInstallerOptions = Replace(szInstallerOptions, "'", Chr(34))

                KillMostEmlekezteto()
                Process.Start(file, szInstallerOptions)
                ' exit the application
                System.Environment.Exit(1)
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' By default it collects modules whose licence expires between 30 days ago and 30 days ahead.
    ''' It then opens the order page with the activation code and the module ids.
    ''' </summary>
    Public Sub WebesRendelesInditasa(Optional dtLejaroModulok As DataTable = Nothing)
        Dim cAktivalokod As String
        Dim cModulID As String
        Dim i As Integer
        Dim cSQL As String

        If IsNothing(dtLejaroModulok) Then
            cSQL = "SELECT [Modul neve], MAX([Licensz lejár]) AS [Licensz lejár],[pt_most_modulok_ID] FROM pt_x_modulok WHERE [Licensz lejár] >='" & SQL.SqlDatum(DateAdd(DateInterval.Day, -30, Now), False) & "' AND [Licensz lejár] <= '" & SQL.SqlDatum(DateAdd(DateInterval.Day, +30, Now), False) & "' GROUP BY [Modul neve],[pt_most_modulok_ID] "
            dtLejaroModulok = SQL.Sql2DataTable(cSQL)
        End If

        cAktivalokod = RegRead_AB("Aktiválókód", "")
        cModulID = ""
        For i = 0 To dtLejaroModulok.Rows.Count - 1
            ' Each id is padded to four digits and the ids are joined without separators. For
            ' example, ids 3 and 12 give "00030012".
            cModulID = cModulID & Format(dtLejaroModulok.Rows(i)("pt_most_modulok_ID"), "0000")
        Next
        Process.Start("https://orders.example/megrendeles?aktivalokod=" + cAktivalokod & "&modul=" & cModulID)
    End Sub

    ''' <summary>
    ''' Runs inside the current transaction, so the MAX lookup sees rows written earlier in it.
    ''' Numbering is separate for each register and direction: -1 for expenses and 1 for income. For
    ''' example, a MAX of 57 gives 58.
    ''' </summary>
    Public Function KovetkezoHazipenztarBizonylatSorszama(nIrany As Integer, nPt_t_hazipenztar_alapadatok As Integer) As Integer

        Dim dt As DataTable

        dt = SQL.Sql2DataTableTranzakcioban("SELECT MAX([Sorszám]) FROM pt_penztarbizonylat_fejlec WHERE [pt_t_hazipenztar_alapadatok_id]=" & nPt_t_hazipenztar_alapadatok & " AND [Irány]=" & nIrany)
        ' A NULL or 0 maximum means no document exists yet, so the first number comes from the
        ' register's setup row. Any direction other than -1 or 1 returns 0.
        If Sval(dt.Rows(0)(0)) = 0 Then
            'Ha még nem volt az adott pénztárban aktuális irányban pénztárbizonylat:
            dt = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_hazipenztar_alapadatok WHERE id=" & nPt_t_hazipenztar_alapadatok)
            Select Case nIrany
                Case -1
                    KovetkezoHazipenztarBizonylatSorszama = dt.Rows(0)("Első kiadási bizonylat sorszáma")
                Case 1
                    KovetkezoHazipenztarBizonylatSorszama = dt.Rows(0)("Első bevételi bizonylat sorszáma")
            End Select
            dt.Dispose()
        Else
            KovetkezoHazipenztarBizonylatSorszama = Sval(dt.Rows(0)(0)) + 1
        End If
    End Function

    ''' <summary>
    ''' Removes parentheses, colons and hyphens and turns spaces into underscores, then passes the
    ''' result through Eke. For example, "Szamla (2).pdf" becomes "Szamla_2.pdf" before Eke. Slashes
    ''' are removed only when lUtvonalNelkuliFileNev is set.
    ''' </summary>
    Public Function ErvenyesFileNevben(cFileNev As String, Optional ByVal lUtvonalNelkuliFileNev As Boolean = False) As String

        Dim c As String = cFileNev
        c = Replace(c, "(", "")
        c = Replace(c, ")", "")
        c = Replace(c, ":", "")
        c = Replace(c, "-", "")
        c = Replace(c, " ", "_")
        If lUtvonalNelkuliFileNev Then
            c = Replace(c, "/", "")
            c = Replace(c, "\", "")
        End If
        c = Eke(c, True)

        Return c
    End Function

    Public Function Apo2Ide(cMit As String) As String
        Return Replace(cMit, "'", Chr(34))
    End Function

    ''' <summary>
    ''' The NAV client is created with empty settings only to call queryTaxPayer. Its ByRef flag is
    ''' inverted, so False from the query means the service was reached.
    ''' </summary>
    Public Function AdoszamEllenorzeseNavOsz(cAdoszam As String, ByRef cHibaOka As String, Optional ByRef lSikeresNavOszKommunikacio As Boolean = False) As Boolean
        'Adóazon adatok lekérdezése a NAV-tól

        Dim Info As New cls_NAV_2018_onlineszamla("", "", "", "", False, "Nincs", "", "", "", False, "")
        Dim l As Boolean = False
        Dim lRet As Boolean = Info.queryTaxPayer(cAdoszam, cHibaOka, l)
        lSikeresNavOszKommunikacio = (l = False)

        Return lRet

    End Function

    ''' <summary>
    ''' Checks only the "12345678-1-12" shape: eight digits, a hyphen, one digit, a hyphen and two
    ''' digits. An empty number counts as valid. The first failing check sets a translated message
    ''' in cHiba and returns False.
    ''' </summary>
    Public Function AdoszamEllenorzese(cAdoszam As String, Optional ByRef cHiba As String = "", Optional lEllenorzoKoddalIs As Boolean = True) As Boolean

        Dim lAdoszam18 As Boolean = False
        Dim i As Integer

        If cAdoszam = "" Then Return True
        ' Any length other than 13 characters is rejected before the position checks, so the Mid
        ' calls below always find their characters.
        If cAdoszam.Length <> "12345678-1-12".Length Then
            cHiba = pt_dic.x("Az adószám hossza nem megfelelő!")
            Return False
        End If

        For i = 1 To 8
            If EzSzam(Mid(cAdoszam, i, 1), nModul_SzamlazoProgram) = False Then
                cHiba = pt_dic.x("Az adószám érvénytelen karaktert tartalmaz!")
                Return False
            End If
        Next i
        If Mid(cAdoszam, 9, 1) <> "-" Then
            cHiba = pt_dic.x("Első kötőjel hiányzik vagy rossz helyen van az adószámban!")
            Return False
        End If
        If EzSzam(Mid(cAdoszam, 10, 1), nModul_SzamlazoProgram) = False Then
            cHiba = pt_dic.x("Az adószám áfakör karaktere hibás!")
            Return False
        End If
        If Mid(cAdoszam, 11, 1) <> "-" Then
            cHiba = pt_dic.x("Második kötőjel hiányzik vagy rossz helyen van az adószámban!")
            Return False
        End If
        ' The last two characters are checked together as one value rather than one at a time.
        If EzSzam(Mid(cAdoszam, 12, 2), nModul_SzamlazoProgram) = False Then
            cHiba = pt_dic.x("Az adószám utolsó két karaktere hibás!")
            Return False
        End If
        If lAdoszam18 And lEllenorzoKoddalIs Then
            If Not AdoszaobvoZozese_EllenorzoKoddal(cAdoszam) Then
                cHiba = pt_dic.x("Az adószám ellenőrző kód alapján hibás tartalmú!")
                Return False
            End If
        End If

        Return True

    End Function


End Module
