' Provides shared helpers for converting prices between currencies, fetching language-dependent
' labels and dictionary translations, totalling document headers, deleting grid-selected rows and
' a few form and lookup utilities. Module fields cT_Nyelv1 and cT_Nyelv2 hold the first and second
' language codes, which t, t2 and DF read. t keeps the dictionary in a static cache and reloads it
' after adding a missing entry. Most routines build SQL text and run it through SQL, using the
' in-transaction variant while SQL.lTransactionActive is set. Fejlesztes decides whether t stores
' missing texts or only returns a placeholder.
Partial Module pt
    ''' <summary>
    ''' First translation language and dictionary column name; t sets it to HUN when empty and
    ''' clears cT_Nyelv2 at the same time.
    ''' </summary>
    Public cT_Nyelv1 As String
    ''' <summary>
    ''' Second language; when empty, t2 returns only the first language and DF returns an empty
    ''' string.
    ''' </summary>
    Public cT_Nyelv2 As String

    ''' <summary>
    ''' Converts nAr into the target currency, rounded to nEgységárTizedesekSzáma decimals. Matching
    ''' currencies or a zero price return the input unchanged. A positive forced rate applies only
    ''' when one side is HUF. Otherwise rate1 comes from fixed rates or from ArfolyamAdatbazisbol.
    ''' The result is nAr times rate1, divided by rate2 unless the target is HUF. Example: 10 EUR to
    ''' HUF with a forced rate of 400 gives 4000.
    ''' </summary>
    Public Function AratszamolArfolyamon_20260715ig_derossz_ketszer_oszt_arfolxyammal(ByVal nAr As Double, ByVal cForrasPenznem As String, ByVal cCelPenznem As String, ByVal dArfolyamDatuma As Date,
                                                                                      Optional ByVal lRogzitettArfolyam As Boolean = False,
                                                                                      Optional ByVal nKenyszeritettArfolyam As Double = -1) As Double
        Dim nArfolyam1 As Double
        Dim nArfolyam2 As Double
        Dim nCelAr As Double
        If cForrasPenznem = cCelPenznem Or nAr = 0 Then
            Return nAr
        End If

        ' A forced rate between two non-HUF currencies matches neither branch, so control falls
        ' through to the normal rate lookup.
        If nKenyszeritettArfolyam > 0 Then
            If cCelPenznem = "HUF" Then
                Return SRound(nAr * nKenyszeritettArfolyam, nEgységárTizedesekSzáma)
            End If

            If cForrasPenznem = "HUF" Then
                Return SRound(nAr / nKenyszeritettArfolyam, nEgységárTizedesekSzáma)
            End If
        End If

        If lRogzitettArfolyam Then
            If cForrasPenznem = "HUF" Then
                nArfolyam1 = 1
            Else
                Dim rsArfolyamRekord As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_rogzitett_arfolyam WHERE [" & "Pénznem" & "] ILIKE '" & SqlT(cForrasPenznem) & "'")
                ' A missing fixed rate for the source shows an error and sets rate1 to 0, so the
                ' converted price comes out as 0.
                If rsArfolyamRekord.Rows.Count = 0 Then
                    HibaUz("Nincs beállítva rögzített árfolyam a Törzsadatok / Árkategóriák menüpont alatt. Pénznem=" & cForrasPenznem)
                    nArfolyam1 = 0
                Else
                    nArfolyam1 = CDbl(rsArfolyamRekord.Rows(0)("Rögzített eladási árfolyam"))
                End If
            End If

            If cCelPenznem = "HUF" Then
                nArfolyam2 = 1
            Else
                Dim rsArfolyamRekord As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_rogzitett_arfolyam WHERE [" & "Pénznem" & "] ILIKE '" & SqlT(cCelPenznem) & "'")
                ' A missing fixed rate for the target falls back to 1 without any message.
                If rsArfolyamRekord.Rows.Count > 0 Then
                    nArfolyam2 = CDbl(rsArfolyamRekord.Rows(0)("Rögzített vételi árfolyam"))
                Else
                    nArfolyam2 = 1
                End If
            End If
        Else
            ' Both lookups use the same date, and each passes the other currency as its
            ' counterpart.
            nArfolyam1 = ArfolyamAdatbazisbol(cForrasPenznem, dArfolyamDatuma, cCelPenznem, False, False)
            nArfolyam2 = ArfolyamAdatbazisbol(cCelPenznem, dArfolyamDatuma, cForrasPenznem, False, False)
        End If

        ' Example: 100 units with rate1 400 and rate2 360 gives 40000, then 40000 / 360 = 111.11
        ' after rounding.
        nCelAr = nAr * nArfolyam1

        ' For a HUF target, rate1 alone gives the result. A non-positive rate2 yields 0 instead of
        ' a division by zero.
        If cCelPenznem <> "HUF" Then
            If nArfolyam2 > 0 Then
                nCelAr = nCelAr / nArfolyam2
            Else
                nCelAr = 0
            End If
        End If

        Return SRound(nCelAr, nEgységárTizedesekSzáma)

    End Function

    ''' <summary>
    ''' Builds a language-specific column name. For example, "Megnevezés" with "ENG" becomes
    ''' "Megnevezés ENG", and the bare field comes back when UA of the language equals NINCS.
    ''' </summary>
    Public Function NyelvMezo(ByVal cMezo As String, ByVal cNyelv As String)
        If UA(cNyelv) = "NINCS" Then
            Return cMezo
        End If

        Return cMezo & " " & cNyelv
    End Function

    ''' <summary>
    ''' Totals a document's items per VAT rate and decimal setting, and can optionally store the
    ''' totals on the header. All three outputs are reset first, so a document without items returns
    ''' zeros and writes nothing.
    ''' </summary>
    Public Sub BizonylatNettoAfaBruttoErteke(ByVal nPt_m_bizonylat_fej_id As Integer, Optional ByRef nNettoErtek As Double = 0, Optional ByRef nAfaErtek As Double = 0, Optional ByRef nBruttoErtek As Double = 0, Optional ByVal lIrjaKiAdatbazisba As Boolean = False)
        Dim i As Integer
        Dim table_osszesitett As DataTable
        Dim cSQL As String
        Dim nTizedesek As Integer

        nNettoErtek = 0
        nBruttoErtek = 0
        nAfaErtek = 0

        cSQL = "SELECT SUM(pt_v_m_bizonylat_tetel.[" & "Tétel nettó érték" & "]) AS [" & "Nettó érték" & "],SUM(pt_v_m_bizonylat_tetel.[" & "Tétel bruttó érték" & "]) AS [" & "Bruttó érték" & "],SUM(pt_v_m_bizonylat_tetel.[" & "Tétel ÁFA érték" & "]) AS [" & "ÁFA érték" & "],[ÁFA kulcs],[" & "Tizedesek használata" & "] FROM pt_v_m_bizonylat_tetel WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id & " GROUP BY [" & "ÁFA kulcs" & "],[" & "Tizedesek használata" & "]"
        ' Inside an open transaction the query runs in that transaction, so it sees item changes
        ' that are not yet committed.
        If SQL.lTransactionActive Then
            table_osszesitett = SQL.Sql2DataTableTranzakcioban(cSQL)
        Else
            table_osszesitett = SQL.Sql2DataTable(cSQL)
        End If

        ' Returning here also skips the header update.
        If table_osszesitett.Rows.Count = 0 Then Exit Sub

        ' Each group is rounded to a fixed two decimals before adding. Example: groups with net
        ' 100.004 and 50.004 give 100.00 + 50.00 = 150.00.
        nTizedesek = 2
        For i = 0 To table_osszesitett.Rows.Count - 1
            nNettoErtek += SRound(CDbl(table_osszesitett.Rows(i)("Nettó érték")), nTizedesek)
            nBruttoErtek += SRound(CDbl(table_osszesitett.Rows(i)("Bruttó érték")), nTizedesek)
        Next
        ' VAT is derived from the rounded totals, so net plus VAT always equals gross. Example:
        ' net 150.00 and gross 190.50 give 40.50.
        nAfaErtek += SRound((nBruttoErtek - nNettoErtek), nTizedesek)

        table_osszesitett.Dispose()

        If lIrjaKiAdatbazisba Then
            cSQL = ""
            cSQL += "UPDATE pt_m_bizonylat_fej SET "
            cSQL += "[" & "Bizonylat nettó érték" & "]=" & SqlSzam(nNettoErtek) & ","
            cSQL += "[" & "Bizonylat bruttó érték" & "]=" & SqlSzam(nBruttoErtek) & ","
            ' The stored VAT is recomputed the same way as nAfaErtek.
            cSQL += "[" & "Bizonylat ÁFA érték" & "]=" & SqlSzam(nBruttoErtek - nNettoErtek) & " "
            cSQL += "WHERE [id]=" & nPt_m_bizonylat_fej_id
            If SQL.lTransactionActive Then
                SQL.Sql2DataTableTranzakcioban(cSQL)
            Else
                SQL.Sql2DataTable(cSQL)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Increment 0 stops the arrow keys and buttons from changing a read-only value, and clearing
    ''' TabStop skips the control when tabbing. Only the editable branch sets ForeColor.
    ''' </summary>
    Public Sub NumericUpDownReadOnly(ByRef nud As NumericUpDown, ByVal lReadOnly As Boolean)
        nud.ReadOnly = lReadOnly
        If lReadOnly Then
            nud.Increment = 0
            nud.BackColor = SystemColors.Control
            nud.TabStop = False
        Else
            nud.Increment = 1
            nud.BackColor = SystemColors.Info
            nud.ForeColor = Drawing.SystemColors.InfoText
            nud.TabStop = True
        End If
    End Sub

    ''' <summary>
    ''' Deletes the grid's selected rows in one transaction, with an optional confirmation first.
    ''' Returns the result of EndTransaction, or False when the user cancels or any step fails.
    ''' </summary>
    Public Function DatagridView_KijeloltSorokTorlese(ByVal grd As DataGridView, ByVal cTableName As String, Optional ByVal cIdFielName As String = "id", Optional ByVal lTenylegKerdes As Boolean = False) As Boolean
        ' Any runtime error, including the Err.Raise in the loop, jumps to hiba, which cancels the
        ' whole transaction.
        On Error GoTo hiba
        Dim nTablaOszlopSzama As Integer = grd.Columns.Count - 1
        Dim rsTmp As DataTable
        Dim i As Integer

        If lTenylegKerdes Then
            If grd.SelectedRows.Count = 0 Then
                MsgBox("Nincs kkijelölve egyetlen sor sem. Sor kijelöle a sor fejlécére kattintással.", MsgBoxStyle.Information, "Sorok törlése")
                Return False
            End If
            If MsgBox("Összesen " & grd.SelectedRows.Count & " sor lesz törölve. Biztos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Sorok törlése") = MsgBoxResult.Yes Then
            Else
                Return False
            End If
        End If

        ' The transaction opens only after confirmation, so the earlier returns leave no
        ' transaction open.
        SQL.BeginTransaction("Kijelölt sorok törlése: " & cTableName)

        For i = 0 To grd.SelectedRows.Count - 1
            Select Case cTableName
                Case "pt_t_ugyfel"
                    ' A customer with any stock movement aborts the entire deletion, including
                    ' rows already queued.
                    rsTmp = SQL.Sql2DataTable("SELECT [id] FROM pt_raktar_mozgas_fej WHERE [Partner pt_t_ugyfel_id]=" & grd.SelectedRows(i).Cells("id").Value & " " &
                                              "LIMIT 1")
                    If rsTmp.Rows.Count > 0 Then
                        Err.Raise(1, , x("Az ügyfélhez raktári mozgás tartozik, nem törölhető."))
                    End If
                Case "pt_raktar_mozgas_tetel"
                    ' Stock reservations that point at the movement item are queued before the
                    ' item's own delete.
                    SQL.Add2Transaction("DELETE FROM pt_gy_keszlet_foglalas WHERE [pt_raktar_mozgas_tetel_id]=" & grd.SelectedRows(i).Cells("id").Value & " " &
                                        "AND [pt_raktar_mozgas_tetel_id]>0 ")
            End Select

            ' The key is always read from the grid's "id" cell, even when cIdFielName names
            ' another column. LIMIT 1 caps each delete at one row.
            SQL.Add2Transaction("DELETE FROM " & cTableName & " WHERE [" & cIdFielName & "]=" & grd.SelectedRows(i).Cells("id").Value & " " &
                                "LIMIT 1")
        Next

        Return SQL.EndTransaction

hiba:
        SQL.CancelTransaction()
        HibaUz("Rekord törlése nem sikerült.", Err.GetException)
        Return False

    End Function

    Private Sub NumericUpDown_TextChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Returns a record's name in the requested language. NINCS gives an empty string and id 0
    ''' gives cMagyarul. With lElsodleges set, a blank translation falls back to the Hungarian
    ''' column. Any error, such as an unmapped table or a missing row, returns cMagyarul.
    ''' </summary>
    Public Function NyelfuggoErtek(ByVal cTablename As String, ByVal cNyelv As String, ByVal nID As Integer, Optional ByVal lElsodleges As Boolean = True, Optional ByVal cMagyarul As String = "") As String
        On Error GoTo hiba

        If UA(cNyelv) = "NINCS" Then
            Return ""
        End If

        If Sval(nID) = 0 Then
            Return cMagyarul
        End If

        Dim cTmp As String = ""
        Dim cMagyarMezoNeve As String = ""

        Dim rsTmp As DataTable

        ' Each mapped table stores its Hungarian name in a different column. Other tables raise an
        ' error and end in hiba.
        Select Case cTablename
            Case "pt_t_tetel"
                cMagyarMezoNeve = "Megnevezés"
            Case "pt_t_afakulcs"
                cMagyarMezoNeve = "ÁFA neve"
            Case "pt_t_mennyisegiegyseg"
                cMagyarMezoNeve = "Mértékegység"
            Case "pt_t_fizetesimod"
                cMagyarMezoNeve = "Fizetési mód"
            Case Else
                Err.Raise("A PT.NyelfuggoErtek függvényben a(z) " & cTablename & " táblához nincs beállítva cMagyarMezoNeve érték.")
        End Select
        rsTmp = SQL.Sql2DataTable("SELECT [" & cMagyarMezoNeve & "],[ENG],[GER],[SLK],[ROM],[ITA] FROM " & cTablename & " WHERE id=" & nID & " LIMIT 1")

        Select Case cNyelv
            Case "ENG", "GER", "SLK", "ROM", "ITA"
                ' Rows(0) throws when no record has the id, which also lands in hiba.
                cTmp = rsTmp.Rows(0)(cNyelv).ToString()
                If Strim(cTmp, "", False) = "" And lElsodleges Then
                    cTmp = rsTmp.Rows(0)(cMagyarMezoNeve).ToString()
                End If
            ' Any other code, including HUN, returns the Hungarian value.
            Case Else
                cTmp = rsTmp.Rows(0)(cMagyarMezoNeve).ToString()
        End Select

        rsTmp.Dispose()
        Return Strim(cTmp, "", False)
hiba:
        Return cMagyarul
    End Function

    ''' <summary>
    ''' Returns the character code of the first character, or -1 when Asc throws, for example on an
    ''' empty string.
    ''' </summary>
    Public Function Sasc(ByVal cKar As String) As Integer
        Dim ex As Exception
        Try
            Return Asc(cKar)
        Catch ex
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Returns the first-language text, adding " / " and the second-language text when a second
    ''' language is set and its translation is not empty.
    ''' </summary>
    Public Function t2(ByVal cMagyarul As String) As String
        Dim cT_szotar As String = ""
        Dim table_szotar As DataTable = t(cMagyarul)
        If cT_Nyelv1 = "" Then cT_Nyelv1 = "HUF"
        If cT_Nyelv2 = "" Then
            Return table_szotar.Rows(0)(cT_Nyelv1)
        End If

        cT_szotar = table_szotar.Rows(0)(cT_Nyelv1)
        If table_szotar.Rows(0)(cT_Nyelv2) <> "" Then
            cT_szotar += " / " & table_szotar.Rows(0)(cT_Nyelv2)
        End If
        Return cT_szotar
    End Function

    ''' <summary>
    ''' Looks up the text in the HUN column of the cached dictionary and returns a one-row copy. On
    ''' a miss in development mode it inserts an entry with empty translations, drops the cache and
    ''' calls itself to return the new row. On a miss otherwise it returns a one-row table built
    ''' from the text.
    ''' </summary>
    Public Function t(ByVal cMagyarSzoveg As String) As DataTable
        'Szótár tartalma: 
        'HUN	Magyar szöveg
        'ENG	Angol fordítás
        'GER	Német fordítás
        'SLK	Szlovák fordítás

        If Fejlesztes() = False Then On Error GoTo hiba
        ' Static keeps the dictionary between calls, so the database is read only on first use or
        ' after a reset.
        Static table_szotar As DataTable = Nothing

        If IsNothing(table_szotar) Then table_szotar = SQL.Sql2DataTable("SELECT * FROM pt_x_szotar")
        If cT_Nyelv1 = "" Then cT_Nyelv1 = "HUN" : cT_Nyelv2 = ""
        ' Apostrophes are doubled so the text stays a valid literal in the DataTable filter
        ' expression.
        Dim RowsArray() As DataRow = table_szotar.Select("HUN='" & UCase(cMagyarSzoveg).Replace("'", "''") & "'")
        If RowsArray.Length > 0 Then
            Dim rsTmp As New DataTable
            ' Clone copies only the schema, and the first match is imported, so callers get their
            ' own independent table.
            rsTmp = table_szotar.Clone()
            rsTmp.ImportRow(RowsArray(0))
            Return rsTmp
        Else
            'Ha hiányzik a szótárból, akkor adatbázisba írodon ÉS visszaadódon
            If Fejlesztes() Then
                SQL.Sql2Execute("INSERT INTO pt_x_szotar SET [HUN]='" & SqlT(cMagyarSzoveg) & "',[ENG]='',[GER]='',[SLK]='',[ROM]='',[ITA]=''")
            Else
                Return SQL.Sql2DataTable("SELECT '" & SqlT(cMagyarSzoveg) & "' AS [HUN],'' AS [ENG],'' AS [GER],'' AS [SLK],'' AS [ROM],'' AS [ITA] ")
            End If

        End If

        ' Reached only after the development insert. Clearing the cache forces a reload so the
        ' recursive call can find the new row.
        Application.DoEvents()
        Dim rs As New DataTable
        table_szotar = Nothing
        Return t(cMagyarSzoveg)

hiba:
        ' The fallback has the same language columns as the dictionary, so t2 and tx can still
        ' index it by language code.
        Err.Clear()
        Dim rsHiba As New DataTable
        For Each cOszlop As String In {"HUN", "ENG", "GER", "SLK", "ROM", "ITA"}
            rsHiba.Columns.Add(cOszlop, GetType(String))
        Next
        rsHiba.Rows.Add(cMagyarSzoveg, "", "", "", "", "")
        Return rsHiba
    End Function

    ''' <summary>
    ''' Decides whether this is a development machine and caches the answer as 1 or 0 in a static.
    ''' The machine and user name check runs once per process.
    ''' </summary>
    Public Function Fejlesztes() As Boolean
        Static nFejlesztes As Integer = -1

        If nFejlesztes = -1 Then
            If (Environ("COMPUTERNAME") = "DEVPC1" And Environ("USERNAME") = "Developer1") Or
               (Environ("COMPUTERNAME") = "DEVPC2" And Environ("USERNAME") = "Developer2") Or
               (Environ("COMPUTERNAME") = "DEVPC4" And Environ("USERNAME") = "Developer2") Or
               (Environ("COMPUTERNAME") = "DEVLAPTOP" And Environ("USERNAME") = "Developer3") Or
               (Environ("COMPUTERNAME") = "DEVLAPTOP" And Environ("USERNAME") = "Developer3") Or
               (Environ("COMPUTERNAME") = "WINXP" And Environ("USERNAME") = "Developer3") Or
               (Environ("COMPUTERNAME") = "DEVPC3" And Environ("USERNAME") = "developer4") Then
                nFejlesztes = 1
            Else
                nFejlesztes = 0
            End If
        End If

        ' While the result is 0, the public address check via GetPublicIP repeats on every call
        ' and can switch the cached value to 1.
        If nFejlesztes = 0 Then
            If GetPublicIP() = "203.0.113.10" Then nFejlesztes = 1
        End If

        Return CBool(IIf(nFejlesztes = 1, True, False))
    End Function

    ''' <summary>
    ''' After the user confirms, downloads a remote-support program through the download form and
    ''' starts it. Dolgozom marks the main form busy around these steps.
    ''' </summary>
    Public Sub TavsegitsegKerese()
        If MsgBox(x("Ezzel a funkcióval MEGOSZTJA képernyőjét, számítógépének vezérlését munkatársunkkal.") & ControlChars.CrLf & ControlChars.CrLf &
                  x("Ez a szolgáltatás NEM INGYENES, használata előtt kérjük egyeztessen időpontot a 06 30 555 0100 telefonszámon.") & ControlChars.CrLf & ControlChars.CrLf &
                  "Képernyő megosztása, távsegítség kérése most?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Távsegítség kérése") <> MsgBoxResult.Yes Then Exit Sub

        Dolgozom(frm_Main_ref, True)
        Dim formLetoltes As New frm_x_FajlLetoltesFolyamatJelzovel
        formLetoltes.cURL = "https://www.vendor.example/COMMON/remote_support.exe"
        If formLetoltes.ShowDialog() = DialogResult.OK Then
            Dolgozom(frm_Main_ref, True)
            Process.Start(formLetoltes.cLetoltottFajlNeve)
            Dolgozom(frm_Main_ref, False)
        End If

        ' Runs even when the download is cancelled, so the busy state is always cleared.
        Dolgozom(frm_Main_ref, False)
    End Sub

    ''' <summary>
    ''' Returns the column named by cMilyenNyelvre from t's single-row result, or the input when no
    ''' language is given.
    ''' </summary>
    Public Function tx(ByVal cMit As String, ByVal cMilyenNyelvre As String)
        Dim table_angol As DataTable = t(cMit)
        If table_angol.Rows.Count = 1 And cMilyenNyelvre <> "" Then
            Return table_angol.Rows(0)(cMilyenNyelvre)
        Else
            Return cMit
        End If
    End Function

    'dátum formázása
    Public Function DF(ByVal dDatum As Date, Optional ByVal cNyelv As String = "") As String

        ' With no language given, the second language is used. An empty result is returned when no
        ' second language is set or it equals the first. HUN uses cDatumFormat and every other
        ' code uses dd.MM.yyyy.
        If cNyelv = "" Then
            If cT_Nyelv1 = cT_Nyelv2 Or cT_Nyelv2 = "" Then
                Return ""
            End If

            cNyelv = cT_Nyelv2
        End If

        Select Case cNyelv
            Case "ENG"
                Return Format(dDatum, "dd.MM.yyyy")
            Case "HUN"
                Return Format(dDatum, cDatumFormat)
            Case "GER"
                Return Format(dDatum, "dd.MM.yyyy")
            Case Else
                Return Format(dDatum, "dd.MM.yyyy")
        End Select

    End Function

    Public Sub BizonylatTipusokFelolvasasaCmbbe(ByRef cmb As ComboBox, Optional ByVal lOsszes As Boolean = False, Optional ByVal cOsszesSzovege As String = "Összes")

        SQL.Sql2ComboBox("SELECT [Bizonylattípus megnevezése],[id] FROM pt_x_bizonylattipus ORDER BY [Bizonylattípus megnevezése]",
                         cmb,
                         , lOsszes, , cOsszesSzovege)
        ' Selecting index 0 needs at least one item in the list, which is either the "all" entry
        ' or a document type.
        cmb.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Maps an id to its eid group key. A null eid returns the id itself, and an unknown id returns
    ''' -1.
    ''' </summary>
    Public Function ID2EID(ByVal cTableName As String, ByVal nID As Integer) As Integer
        Dim table_eid As DataTable = SQL.Sql2DataTable("SELECT [eid] FROM " & cTableName & " WHERE [id]=" & nID & " LIMIT 1")
        If table_eid.Rows.Count = 1 Then
            If IsDBNull(table_eid.Rows(0)("eid")) Then
                Return nID
            Else
                Return table_eid.Rows(0)("eid")
            End If
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Builds a bracketed OR condition over every id sharing the record's eid, plus nID itself, on
    ''' cTableName_id by default. nID 0 gives an always-false condition. Example: ids 5 and 7 share
    ''' an eid and nID is 5, giving (t_id=5 OR t_id=7 OR t_id=5).
    ''' </summary>
    Public Function ID2EID_WhereOr(ByVal nID As Integer, ByVal cTableName As String, Optional ByVal cIdFieldName As String = "") As String
        If nID = 0 Then Return " (FALSE) "
        Dim cWHERE As String = "("
        If cIdFieldName = "" Then cIdFieldName = cTableName & "_id"
        Dim table_eid As DataTable = SQL.Sql2DataTable("SELECT [eid] FROM " & cTableName & " WHERE [id]=" & nID)
        If table_eid.Rows.Count <> 0 AndAlso Not IsDBNull(table_eid.Rows(0)("eid")) Then
            table_eid = SQL.Sql2DataTable("SELECT [id] FROM " & cTableName & " WHERE [eid]=" & table_eid.Rows(0)("eid"))
            For i As Integer = 0 To table_eid.Rows.Count - 1
                If cIdFieldName = "" Then
                    cWHERE += "[" & cIdFieldName & "]=" & table_eid.Rows(i)("id")
                Else
                    cWHERE += cIdFieldName & "=" & table_eid.Rows(i)("id")
                End If
                cWHERE += " OR "
            Next i
        End If

        If cIdFieldName = "" Then
            cWHERE += "[" & cIdFieldName & "]=" & nID
        Else
            cWHERE += cIdFieldName & "=" & nID
        End If
        cWHERE += ")"
        Return cWHERE
    End Function
    ''' <summary>
    ''' Converts RTF to plain text through a temporary RichTextBox, which Using disposes.
    ''' </summary>
    Public Function Rtf2Txt(ByVal cRtf As String) As String
        Using rchTmb As New RichTextBox
            rchTmb.Rtf = cRtf
            Return rchTmb.Text
        End Using
    End Function


End Module
