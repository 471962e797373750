' Filters the grid from free text typed into txt_Szures: the text is cleaned, split into words,
' and each word becomes an OR of conditions over the eligible visible columns, while the words
' themselves are joined with AND. A column is eligible only if NemFuggveny finds its header among
' the fields of the cTablaNeve table and SzureshezHasznaltOszlop finds it in the registry-driven
' list cached in aSzureshezHasznaltOszlopoknevei. The finished condition is stored in
' cWHERE_BELSO. It is then either applied locally through BindingSource1.Filter or, when
' cmb_MegjelenitettSorokSzama is visible, followed by a rerun of cEredetiSql through
' Adatfeltoltes. OszlopokNevei caches the tab-joined header texts in cOszlopokNevei.
Partial Public Class usr_datagridview
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Returns the number of rows left after filtering. It returns -1 when the search is empty, and
    ''' 0 when the control is hidden or an error reaches Hiba.
    ''' </summary>
    Private Function Szures_20260812ig(ByVal cKeres As String) As Integer
        ' When pt.Fejlesztes() returns True no handler is installed, so runtime errors propagate
        ' to the caller instead of reaching Hiba.
        If Not pt.Fejlesztes() Then On Error GoTo Hiba

        ' Square brackets are removed both here and from cKeres below, because the built
        ' expressions use brackets to delimit column names.
        txt_Szures.Text = Replace(txt_Szures.Text, "[", "")
        txt_Szures.Text = Replace(txt_Szures.Text, "]", "")

        ' Paired with the Idomeres(Date.MinValue) call near the end, whose result is shown in
        ' tslbl_Idomeres with two decimals.
        Idomeres(Now)

        ' Text equal to cSzuresText counts as no search, so it clears the filter like an empty
        ' box.
        If cKeres = cSzuresText Then cKeres = ""

        ' Trims the text and collapses runs of whitespace, so "  abc   12 " becomes "abc 12".
        ' Because of this, the later Split on a single space yields no empty words.
        cKeres = System.Text.RegularExpressions.Regex.Replace(cKeres.Replace("[", "").Replace("]", "").Trim(), "\s+", " ")
        txt_Szures.Text = cKeres

        ' A hidden control has its box normalized but gets no filter, and 0 is returned without
        ' raising _SzuresMegvaltozott.
        If Me.Visible = False Then Return 0

        Dim i As Integer
        Dim cFeltetel As String = ""
        Dim cSzuresAutomatikus As String = ""
        Dim cSzurttSzoveg As String = ""
        ' Stays -1 on the empty-search path, which is how callers can tell that no filter was
        ' applied.
        Dim nSorokSzama As Integer = -1

        If Trim(cKeres) = "" Then
            'ha nincs beirva keresendo adat akkor kivesszuk a where reszt
            cWHERE_BELSO = ""

            ' Clears both the local filter and cWHERE_BELSO so that neither path keeps a stale
            ' condition; the box colour is reset from txt_Szinminta.
            BindingSource1.RemoveFilter()
            txt_Szures.BackColor = txt_Szinminta.BackColor

            If cmb_MegjelenitettSorokSzama.Visible Then
                'muszaj ujrafuttatni az sql-t ha nincs feltetel
                Adatfeltoltes(cEredetiSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
            End If
        Else
            'Beirasnal pontosan ugy kezeli a szurest mint adatbazis kereses.
            cFeltetel = ""

            Dim cWHERE_ELSO As String = ""

            Dim aTomb() As String
            cFeltetel = ""
            aTomb = Split(cKeres, " ")

            For i = 0 To UBound(aTomb)
                aTomb(i) = pt.Strim(aTomb(i), "", False)
            Next

            ' In this mode the whole cleaned text, spaces included, is used as one uppercased
            ' prefix match on Cikkszám, and the per-word loop is skipped.
            If lCsakCikkszambanKeressen Then
                'csak cikkszámban keressen
                cFeltetel = cFeltetel & "[Cikkszám] LIKE '" & UCase(pt.SqlT(pt.BC(cKeres), -1, -1)) + "%' "
                cWHERE_ELSO = cWHERE_ELSO & cFeltetel
            Else

                ' Each word gets its own parenthesized OR group. "abc 12" yields (group for abc)
                ' AND (group for 12), so a row must match every word in at least one column.
                For i = 0 To UBound(aTomb)
                    cKeres = aTomb(i)

                    'atalakitja a keresendo adatot , hogy ugy keressen benne mintha beirnak neki egy * jelet a keresendo elejere es a vegere

                    cFeltetel = ""
                    ' There are two buckets, each with " OR " after every term: cSzuresAutomatikus
                    ' collects text matches and cSzurttSzoveg collects cross-reference and numeric
                    ' terms.
                    cSzurttSzoveg = ""
                    cSzuresAutomatikus = ""

                    ' Header texts are used for the eligibility checks, but the Tag of each column
                    ' is written into the expression as the field name.
                    For nOsz As Integer = 0 To DataGridView1.ColumnCount - 1

                        If DataGridView1.Columns.Item(nOsz).Visible Then

                            If NemFuggveny(DataGridView1.Columns.Item(nOsz).HeaderText, False) Then

                                If SzureshezHasznaltOszlop(DataGridView1.Columns.Item(nOsz).HeaderText) Then

                                    If cKeres <> "" Then
                                        Select Case DataGridView1.Columns.Item(nOsz).ValueType.Name
                                            Case "String"

                                                Select Case DataGridView1.Columns.Item(nOsz).Tag
                                                    ' Identifier-like columns get a contains match on
                                                    ' the text exactly as typed, without uppercasing.
                                                    Case "Vonalkód", "Barcode", "Hibajegy sorszáma", "Munkalap sorszáma", "Azonosító kód", "Nyugta sorszám", "Bizonylat sorszám"
                                                        'a vonalkód, hibasorszám, bizonylatsorszám számként kezelendő, nem kell az ékezetállóság, ugyanúgy a nyugta sorszáma
                                                        cSzuresAutomatikus = cSzuresAutomatikus & "[" & DataGridView1.Columns.Item(nOsz).Tag & "] like '%" & pt.SqlT(pt.BC(cKeres), -1, -1) & "%' OR "
                                                    Case "Cikkszám"
                                                        ' For these two views the item table is searched
                                                        ' first, and the view is then filtered by the
                                                        ' matching pt_t_tetel_id values.
                                                        If cTablaNeve = "pt_v_raktar_keszlet" Or cTablaNeve = "pt_v_t_tetel" Then
                                                            'postgre ben a cikkszámnál lassú volt egy rövidebb lekérdezést csinálni ezért ide vettem be
                                                            'azert van kulon, mert nem a teljes id-t hasznalja csak a hosszu azonositot ez rovidebb
                                                            Dim dt As DataTable
                                                            ' This setting switches between a contains match and
                                                            ' a prefix match.
                                                            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamKozepebenIsKeressen", "") Then
                                                                'itt % jeleket is tesz bele
                                                                dt = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel WHERE [Cikkszám] LIKE '%" & pt.SqlT(UCase(cKeres), -1, -1) & "%' ", False, Nothing)
                                                            Else
                                                                dt = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel WHERE [Cikkszám] LIKE '" & pt.SqlT(UCase(cKeres), -1, -1) & "%' ", False, Nothing)
                                                            End If


                                                            ' If ids 5 and 9 are found, the term is
                                                            ' "([pt_t_tetel_id]=5 OR [pt_t_tetel_id]=9) OR ". At
                                                            ' 100 or more ids the term falls back to a prefix
                                                            ' LIKE on Cikkszám whatever the setting is. With no
                                                            ' ids, "1=2" is added, which never matches but keeps
                                                            ' the OR chain well formed.
                                                            If dt.Rows.Count > 0 Then
                                                                If dt.Rows.Count < 100 Then
                                                                    'Ha kevesebb mint 100 akkor irja ki itt
                                                                    cSzuresAutomatikus = cSzuresAutomatikus & "("
                                                                    For ii As Integer = 0 To dt.Rows.Count - 1
                                                                        cSzuresAutomatikus += "[pt_t_tetel_id]=" & dt.Rows(ii)("id")
                                                                        If ii < dt.Rows.Count - 1 Then
                                                                            cSzuresAutomatikus += " OR "
                                                                        End If
                                                                    Next
                                                                    cSzuresAutomatikus &= ") OR "
                                                                Else
                                                                    cSzuresAutomatikus = cSzuresAutomatikus & "[Cikkszám] LIKE '" & pt.SqlT(UCase(cKeres), -1, -1) + "%' OR "
                                                                End If
                                                            Else

                                                                cSzuresAutomatikus &= "1=2 OR "
                                                            End If
                                                        Else

                                                            'szureskor atalakitja a keresendot hogy ugy keressen mintha a vege es eleje * lenne
                                                            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamKozepebenIsKeressen", "") Then
                                                                'itt % jeleket is tesz bele
                                                                cSzuresAutomatikus = cSzuresAutomatikus & "[" & DataGridView1.Columns.Item(nOsz).Tag & "] LIKE '%" & UCase(pt.SqlT(cKeres, -1, -1)) & "%' OR "
                                                            Else
                                                                ' For other tables the column is matched directly on
                                                                ' its Tag with the uppercased word.
                                                                cSzuresAutomatikus = cSzuresAutomatikus & "[" & DataGridView1.Columns.Item(nOsz).Tag & "] LIKE '" & UCase(pt.SqlT(cKeres, -1, -1)) & "%' OR "
                                                            End If
                                                        End If

                                                    Case "Megnevezés"
                                                        ' Follows the same id-lookup pattern as Cikkszám,
                                                        ' but always with an ILIKE contains match. At 100 or
                                                        ' more ids it falls back to ILIKE on Megnevezés.
                                                        If cTablaNeve = "pt_v_raktar_keszlet" Or cTablaNeve = "pt_v_t_tetel" Then
                                                            'gyorsitas: a keresendot a pt_t_tetel-ben megnevezes alapjan kikeresi az id-t majd hozzaadja
                                                            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT id FROM pt_t_tetel WHERE [Megnevezés] ILIKE '%" & pt.SqlT(cKeres, -1, -1) & "%'", False, Nothing)

                                                            If dt.Rows.Count > 0 Then
                                                                If dt.Rows.Count < 100 Then
                                                                    'Ha kevesebb mint 100 akkor irja ki itt
                                                                    cSzuresAutomatikus = cSzuresAutomatikus & "("
                                                                    For ii As Integer = 0 To dt.Rows.Count - 1
                                                                        cSzuresAutomatikus += "[pt_t_tetel_id]=" & dt.Rows(ii)("id")
                                                                        If ii < dt.Rows.Count - 1 Then
                                                                            cSzuresAutomatikus += " OR "
                                                                        End If
                                                                    Next
                                                                    cSzuresAutomatikus &= ") OR "
                                                                Else
                                                                    cSzuresAutomatikus = cSzuresAutomatikus & "[Megnevezés] ILIKE '%" + pt.SqlT(cKeres, -1, -1) + "%' OR "
                                                                End If

                                                            Else
                                                                cSzuresAutomatikus &= "1=2 OR "
                                                            End If
                                                        Else
                                                            cSzuresAutomatikus = cSzuresAutomatikus & "[Megnevezés] ILIKE '%" + pt.SqlT(cKeres, -1, -1) + "%' OR "
                                                        End If

                                                    Case "Keresztreferencia cikkszámok"
                                                        ' The appended text goes into cSzurttSzoveg, whose
                                                        ' last four characters are cut off below, so it must
                                                        ' end with a four-character separator such as " OR
                                                        ' ".
                                                        cSzurttSzoveg = cSzurttSzoveg + KereztreferenciaraSzures2tetelId(cKeres)

                                                    Case Else
                                                        ' When pt.CsakszamMaradhat leaves the word
                                                        ' unchanged, a plain uppercased LIKE is used;
                                                        ' otherwise ILIKE is used.
                                                        If pt.CsakszamMaradhat(cKeres, 250) = cKeres Then
                                                            'összefüggő számok után ne keressen ékezetállóan
                                                            cSzuresAutomatikus = cSzuresAutomatikus & "[" & DataGridView1.Columns.Item(nOsz).Tag & "] like '%" & UCase(pt.SqlT(cKeres, -1, -1)) & "%' OR "
                                                        Else
                                                            'Ékezetállóan keresne
                                                            cSzuresAutomatikus = cSzuresAutomatikus & "[" & DataGridView1.Columns.Item(nOsz).Tag & "] ILIKE '%" & pt.SqlT(cKeres, -1, -1) & "%' OR "
                                                        End If
                                                End Select

                                            ' Numeric columns get an equality term only when
                                            ' pt.EzSzam accepts the word. Val("12") gives 12,
                                            ' which is passed to pt.SqlSzam.
                                            Case "UInt64", "Int32", "Decimal", "Int64"
                                                'számként keresi
                                                If pt.EzSzam(cKeres, 10) Then
                                                    cSzurttSzoveg &= "[" & DataGridView1.Columns.Item(nOsz).Tag & "] = " & pt.SqlSzam(Val(cKeres), False) & " OR "
                                                End If

                                            ' Boolean, DateTime and other value types add no term,
                                            ' so such columns never match.
                                            Case "Boolean"

                                            Case "DateTime"

                                            Case Else
                                                If pt.Fejlesztes() Then
                                                End If
                                        End Select
                                    End If

                                End If
                            End If
                        End If
                    Next

                    'Utolsó OR törlése
                    If cSzuresAutomatikus <> "" Then
                        ' Cuts the trailing " OR ", so "[A] LIKE '%X%' OR " becomes "[A] LIKE
                        ' '%X%'".
                        cSzuresAutomatikus = Mid(cSzuresAutomatikus, 1, Len(cSzuresAutomatikus) - 4)
                    End If

                    If cSzurttSzoveg <> "" Then
                        cSzurttSzoveg = Mid(cSzurttSzoveg, 1, Len(cSzurttSzoveg) - 4)
                    End If

                    ' Merges both buckets into one parenthesized group for the current word.
                    If cSzuresAutomatikus <> "" AndAlso cSzurttSzoveg <> "" Then
                        cFeltetel = "(" + cSzuresAutomatikus + " OR " + cSzurttSzoveg + ")"
                    ElseIf cSzuresAutomatikus <> "" Then
                        cFeltetel = "(" + cSzuresAutomatikus + ")"
                    ElseIf cSzurttSzoveg <> "" Then
                        cFeltetel = "(" + cSzurttSzoveg + ")"
                    End If

                    ' A word that produced no term is skipped rather than ANDed, so it does not
                    ' narrow the result.
                    If cFeltetel <> "" Then
                        'ha volt előzmény akkor először összefűzzük az előzménnyel, egyszerre egy szót keresve a válaszok metszete érdekel minket
                        If cWHERE_ELSO <> "" Then cWHERE_ELSO = cWHERE_ELSO + " AND "
                        cWHERE_ELSO = cWHERE_ELSO + cFeltetel
                    End If

                Next

            End If

            cFeltetel = cWHERE_ELSO
            ' Stored in the shared field before Adatfeltoltes is called on the requery path.
            cWHERE_BELSO = cFeltetel

            If cmb_MegjelenitettSorokSzama.Visible Then
                ' On the requery path the row count comes from the refilled grid; on the local
                ' path it comes from the BindingSource.
                Adatfeltoltes(cEredetiSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
                nSorokSzama = DataGridView1.RowCount
            Else
                ' DataView filter expressions have no ILIKE operator, so it is turned into LIKE
                ' for local filtering.
                BindingSource1.Filter = Replace(cFeltetel, " ILIKE ", " LIKE ")
                nSorokSzama = BindingSource1.Count
            End If

            ' The box turns pink when no rows match and green otherwise.
            If nSorokSzama = 0 Then
                txt_Szures.BackColor = Color.LightPink
            Else
                txt_Szures.BackColor = Color.LightGreen
            End If

        End If

        ' Raised on both the empty and the filled path, but not after an early return or an error.
        _SzuresMegvaltozott()

        tslbl_Idomeres.Text = Format(Idomeres(Date.MinValue), "0.00")

        Return nSorokSzama

Hiba:
        ' The message includes the condition built so far, and the function then reports 0 rows.
        pt.HibaUz("Keresés közben hiba történt." + vbCrLf + "cF=" + cFeltetel, Err.GetException(), False, True, False, "")

        Return 0
    End Function

    ''' <summary>
    ''' Megadja, hogy a szűrés során a megadott oszlop nevére hogyan szűrjon
    ''' </summary>
    ''' <param name="cOszlopNeve">A megadott oszlop neve, aminek meg kell adni a szűrési módját</param>
    ''' <returns>Ha a szűréshez felhasználható, akkor igaz értékkel tér vissza</returns>
    Private Function SzureshezHasznaltOszlop(cOszlopNeve As String) As Boolean
        ' The list is built only on the first call, from the columns visible at that time, and the
        ' shown code never resets it. Each key is "FILTER <form text> <header>", so ParentForm
        ' must be set. A missing key (read as -1) is written as 1 and the column is included; a
        ' value of 1 is included; any other value excludes the column.
        If IsNothing(aSzureshezHasznaltOszlopoknevei) Then
            'ha visible akkor beállítja a regisztrációs mezőt is
            Dim nOsz As Integer
            Dim lOrt As Integer
            For nOsz = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.Columns.Item(nOsz).Visible Then
                    lOrt = pt.RegRead_AB("FILTER " + Me.ParentForm.Text + " " + DataGridView1.Columns.Item(nOsz).HeaderText, -1, False, 0)

                    If lOrt = -1 Then
                        pt.RegWrite_AB("FILTER " + Me.ParentForm.Text + " " + DataGridView1.Columns.Item(nOsz).HeaderText, 1, False, 0)

                        If IsNothing(aSzureshezHasznaltOszlopoknevei) Then
                            ReDim aSzureshezHasznaltOszlopoknevei(0)
                        Else
                            ' The array grows by one slot per accepted column, and the header text
                            ' goes into the new last slot.
                            ReDim Preserve aSzureshezHasznaltOszlopoknevei(UBound(aSzureshezHasznaltOszlopoknevei) + 1)
                        End If

                        aSzureshezHasznaltOszlopoknevei(UBound(aSzureshezHasznaltOszlopoknevei)) = DataGridView1.Columns.Item(nOsz).HeaderText

                    ElseIf lOrt = 1 Then

                        If IsNothing(aSzureshezHasznaltOszlopoknevei) Then
                            ReDim aSzureshezHasznaltOszlopoknevei(0)
                        Else
                            ReDim Preserve aSzureshezHasznaltOszlopoknevei(UBound(aSzureshezHasznaltOszlopoknevei) + 1)
                        End If

                        aSzureshezHasznaltOszlopoknevei(UBound(aSzureshezHasznaltOszlopoknevei)) = DataGridView1.Columns.Item(nOsz).HeaderText

                    End If
                End If
            Next
        End If

        ' Both the argument and each stored name pass through pt.UA before the comparison.
        cOszlopNeve = pt.UA(cOszlopNeve, -1)
        Dim i As Integer

        ' An empty list means that no column takes part in filtering.
        If IsNothing(aSzureshezHasznaltOszlopoknevei) Then Return False

        For i = 0 To UBound(aSzureshezHasznaltOszlopoknevei)
            If pt.UA(aSzureshezHasznaltOszlopoknevei(i), -1) = cOszlopNeve Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Returns True when cMezo is a field of the table named in cTablaNeve. The schema is read once
    ''' with LIMIT 0 and kept in the static kz until the table name changes or lFrissites is True.
    ''' </summary>
    Private Function NemFuggveny(cMezo As String, Optional lFrissites As Boolean = False) As Boolean
        'ha megváltozik a táblanév, akkor ürítse ki a korábban beolvasott mezőket, és ezért kell a korábbi táblanév is.
        Static kz As DataTable
        Static cBejTabla As String = ""
        Dim cAktualisTabla As String

        cAktualisTabla = Trim(cTablaNeve)

        cMezo = Trim(cMezo)

        If lFrissites OrElse cBejTabla <> cAktualisTabla Then
            If kz IsNot Nothing Then kz.Dispose()
            kz = Nothing
            ' Clearing the remembered name means a failed load is retried on the next call; the
            ' name is set again only after a successful load.
            cBejTabla = ""
        End If

        ' An empty table name or field name gives False without any query.
        If cAktualisTabla = "" OrElse cMezo = "" Then
            Return False
        Else
            Try
                If kz Is Nothing Then
                    kz = pt.SQL.Sql2DataTable("SELECT * FROM " + cAktualisTabla + " LIMIT 0", False, Nothing)

                    ' A query that returns Nothing leaves kz empty, so the next call queries
                    ' again.
                    If kz Is Nothing Then
                        Return False
                    End If

                    cBejTabla = cAktualisTabla
                End If
                Return kz.Columns.Contains(cMezo)
            Catch
                Return False
            End Try
        End If

    End Function

    ''' <summary>
    ''' The first row read is kept in kz for the life of the instance, even if cTablaNeve changes
    ''' later. Fields are compared by Caption after pt.Strim, and any error returns False.
    ''' </summary>
    Private Function NemFuggveny_20260907ig(cMezo As String) As Boolean
        On Error GoTo Hiba

        Static kz As DataTable

        If IsNothing(kz) Then
            kz = pt.SQL.Sql2DataTable("SELECT * FROM " + cTablaNeve + " LIMIT 1", False, Nothing)
        End If

        cMezo = pt.Strim(cMezo, "", False)
        Dim nOszlop As Integer

        For nOszlop = 0 To kz.Columns.Count - 1
            If pt.Strim(kz.Columns(nOszlop).Caption, "", False) = cMezo Then
                Return True
            End If
        Next

        Return False
Hiba:
        Err.Clear()
        Return False
    End Function

    ''' <summary>
    ''' Returns the header texts joined by tabs, so headers A, B and C give "A", Tab, "B", Tab, "C".
    ''' The result is cached in cOszlopokNevei and recomputed only while that field is empty.
    ''' </summary>
    Private Function OszlopokNevei() As String
        If cOszlopokNevei = "" Then
            Dim nOsz As Integer

            Dim cSzoveg As String = ""
            For nOsz = 0 To DataGridView1.Columns.Count - 1
                cSzoveg &= DataGridView1.Columns.Item(nOsz).HeaderText
                If nOsz <> DataGridView1.Columns.Count - 1 Then cSzoveg &= vbTab
            Next
            cOszlopokNevei = cSzoveg
            Return cSzoveg
        Else
            Return cOszlopokNevei
        End If
    End Function

End Class
