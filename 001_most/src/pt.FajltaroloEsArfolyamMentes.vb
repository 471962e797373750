' Stores files as binary columns in database tables and reads them back into temporary files. It
' also writes and prompts for currency exchange rates, and supplies text padding, billing-address,
' language combo box and permission-filter helpers. SaveFile2Database and GetFile2Database both
' resolve a row id from pt_fajltarolo by Megnevezés before they touch the table the caller names.
' ArfolyamLekerdezese shows a rate dialog and, on OK, hands the chosen values to
' ArfolyamAdatbazisbaIrasa, which inserts or updates a pt_arfolyam row. Queries go through the
' transaction-aware SQL calls whenever SQL.lTransactionActive is set.
Imports System.IO
Imports Devart.Data.PostgreSql
Partial Module pt
    ''' <summary>
    ''' Holds the permission rows loaded by the latest CsoportEgedelyTombokre call. Every call
    ''' outside group 1 replaces it with a fresh query result.
    ''' </summary>
    Private dtPt_t_bizonylat_tombok_engedelyek As DataTable
    Function SaveFile2Database(ByVal cFileName As String, Optional ByVal nID_HaCserelniKell As Integer = -1, Optional ByVal cMegnevezes As String = "", Optional ByVal cTableName As String = "pt_fajltarolo", Optional ByVal nPt_t_tetel_id As Integer = 0, Optional ByVal nPt_t_ugyfel_id As Integer = 0, Optional ByVal cFileTartalmaMezoNeve As String = "Fájl tartalma", Optional ByVal cFileMereteMezoNeve As String = "Fájl mérete (bájt)", Optional ByVal cFileNeveMezoNeve As String = "Fájl neve", Optional ByVal cFajlhozTartozoSzoveg As String = "") As Integer
        Dim nInputFileSize As UInt32 = 0
        Dim bInputFile() As Byte
        Dim fs As FileStream
        Dim cSQL As String
        ' A blank file name with a non-blank name deletes that row from cTableName and returns 1,
        ' whether or not a row matched.
        If Strim(cFileName, "", False) = "" And Strim(cMegnevezes, "", False) <> "" Then
            SQL.Sql2Execute("DELETE FROM " & cTableName & " WHERE [Megnevezés]='" & SqlT(cMegnevezes) & "' LIMIT 1")
            Return 1
        End If
        ' A VB string compared with Nothing also equals it when empty, so both Nothing and "" take
        ' the Else branch and store a zero-length array.
        If cFileName <> Nothing Then
            If IO.File.Exists(cFileName) = False Then Return -1
            fs = New FileStream(cFileName, FileMode.Open, FileAccess.Read)
            nInputFileSize = fs.Length
            ' The upper bound is size minus one, so a 10-byte file gives indices 0..9 and an empty
            ' file gives an empty array.
            ReDim bInputFile(nInputFileSize - 1)
            fs.Read(bInputFile, 0, nInputFileSize)
            fs.Close()
        Else
            ReDim bInputFile(-1)
        End If
        Dim cm_SQL As New Devart.Data.PostgreSql.PgSqlCommand
        ' The name lookup always reads pt_fajltarolo, even when cTableName is another table. A
        ' match overrides any id the caller passed.
        If cMegnevezes <> "" Then
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_fajltarolo WHERE [Megnevezés]='" & SqlT(cMegnevezes) & "' LIMIT 1")
            If dt.Rows.Count = 1 Then nID_HaCserelniKell = dt.Rows(0)("id")
            dt.Dispose()
        End If
        ' With no id to replace, a new row is inserted. Both link ids are always written here,
        ' including 0.
        If nID_HaCserelniKell = -1 Then
            cSQL =
                "INSERT INTO " & cTableName & " SET " &
                "[" & cFileTartalmaMezoNeve & "]=?," &
                "" & IIf(cFileNeveMezoNeve <> "", "[" & cFileNeveMezoNeve & "]='" & SqlT(IO.Path.GetFileName(cFileName)) & "',", "") &
                "" & IIf(cTableName = "pt_fajltarolo", "[Fájlhoz tartozó szöveg]='" & SqlT(cFajlhozTartozoSzoveg) & "',", "") &
                "" & IIf(cTableName = "pt_t_tetel_katagoria", "[Kategória kép formátuma]='" & Mid(IO.Path.GetExtension(cFileName), 2) & "',", "") &
                "[pt_t_ugyfel_id]=" & nPt_t_ugyfel_id & "," &
                "[pt_t_tetel_id]=" & nPt_t_tetel_id & "," &
                "" & IIf(cMegnevezes <> "", "[Megnevezés]='" & SqlT(cMegnevezes) & "',", "") &
                "[" & cFileMereteMezoNeve & "]=" & SqlSzam(nInputFileSize)
        Else
            ' On update, a link id is written only when it is above 0, so passing 0 keeps the
            ' row's existing value.
            Dim cpt_t_ugyfel_id As String = "", cpt_t_tetel_id As String = ""
            If nPt_t_ugyfel_id > 0 Then cpt_t_ugyfel_id = "[pt_t_ugyfel_id]=" & nPt_t_ugyfel_id & ","
            If nPt_t_tetel_id > 0 Then cpt_t_tetel_id = "[pt_t_tetel_id]=" & nPt_t_tetel_id & ","
            cSQL =
                "UPDATE " & cTableName & " SET " &
                "[" & cFileTartalmaMezoNeve & "]=?," &
                "" & IIf(cFileNeveMezoNeve <> "", "[" & cFileNeveMezoNeve & "]='" & SqlT(IO.Path.GetFileName(cFileName)) & "',", "") &
                "" & IIf(cTableName = "pt_fajltarolo", "[Fájlhoz tartozó szöveg]='" & SqlT(cFajlhozTartozoSzoveg) & "',", "") &
                "" & IIf(cTableName = "pt_fajltarolo", "[Webes fájlrendszerbe kimásolva]=FALSE,", "") &
                "" & IIf(cTableName = "pt_t_tetel_katagoria", "[Kategória kép formátuma]='" & Mid(IO.Path.GetExtension(cFileName), 2) & "',", "") &
                "" & cpt_t_ugyfel_id &
                "" & cpt_t_tetel_id &
                "" & IIf(cMegnevezes <> "", "[Megnevezés]='" & SqlT(cMegnevezes) & "', ", "") &
                "[" & cFileMereteMezoNeve & "]=" & SqlSzam(nInputFileSize) & " " &
                "WHERE id=" & nID_HaCserelniKell
        End If
        cm_SQL.Connection = SQL.PGcon
        cm_SQL.CommandText = SQL.SqlForm(cSQL)
        cm_SQL.Parameters.AddWithValue("@FILE", bInputFile)
        Dim nSaveFile2DatabaseResult As Integer, nCommandTimeout As Integer = cm_SQL.CommandTimeout
        ' A timeout of 0 lets a large upload run with no time limit.
        cm_SQL.CommandTimeout = 0
        nSaveFile2DatabaseResult = Sval(cm_SQL.ExecuteNonQuery)
        ' ExecuteNonQuery returns affected rows, and only exactly 1 counts as success. An UPDATE
        ' whose id matches nothing gives 0 and so returns -1.
        If nSaveFile2DatabaseResult = 1 Then
            Return nSaveFile2DatabaseResult
        Else
            Return -1
        End If
    End Function
    ''' <summary>
    ''' Returns the path of a temporary file holding the stored content. It returns "" when no
    ''' single row matches, when the content is NULL, or when the image check fails.
    ''' </summary>
    Function GetFile2Database(Optional ByVal nID As Integer = -1, Optional ByVal cMegnevezes As String = "", Optional ByVal cTablaneve As String = "pt_fajltarolo", Optional ByVal cFileTartalmaMezoNeve As String = "Fájl tartalma", Optional ByVal cFileMereteMezoNeve As String = "Fájl mérete (bájt)") As String
        ' The random name is used as a folder, so each call writes into its own new directory and
        ' the file can keep its stored name.
        Dim cTempFName As String = IO.Path.GetTempPath() & IO.Path.GetRandomFileName
        If IO.Directory.Exists(cTempFName) = False Then IO.Directory.CreateDirectory(cTempFName)
        Dim cTempFile As String
        If cMegnevezes <> "" Then
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_fajltarolo WHERE [Megnevezés]='" & SqlT(cMegnevezes) & "' LIMIT 1")
            If dt.Rows.Count = 1 Then nID = dt.Rows(0)("id")
            dt.Dispose()
        End If
        ' When no id is passed and the name lookup finds nothing, the query runs with id=-1.
        Dim dt2 As DataTable = SQL.Sql2DataTable("SELECT * FROM " & cTablaneve & " WHERE id=" & nID)
        If dt2.Rows.Count = 1 Then
            If IsDBNull(dt2.Rows(0)(cFileTartalmaMezoNeve)) Then
                GetFile2Database = ""
            Else
                Dim cFileName As String
                ' The file name comes from the Fájl neve column when that column exists and is
                ' non-blank. Otherwise it is the id padded to eight digits, so id 42 gives
                ' "00000042".
                If SQL.VanIlyenMezo(dt2, "Fájl neve") Then
                    If Strim(dt2.Rows(0)("Fájl neve"), "", False) = "" Then
                        cFileName = Format(dt2.Rows(0)("id"), "00000000")
                    Else
                        cFileName = Strim(dt2.Rows(0)("Fájl neve"), "", False)
                    End If
                Else
                    cFileName = Format(dt2.Rows(0)("id"), "00000000")
                End If
                ' Path.Combine: a képet a GDI+ (Monón natív könyvtár) a "\" elválasztós utat nem találná meg.
                cTempFile = IO.Path.Combine(cTempFName, ErvenyesFileNevben(cFileName, False))
                ' FileMode.CreateNew throws if the file already exists, so any leftover file is
                ' removed first.
                If IO.File.Exists(cTempFile) Then IO.File.Delete(cTempFile)
                Dim fs As New FileStream(cTempFile, FileMode.CreateNew, FileAccess.ReadWrite)
                If IsDBNull(dt2.Rows(0)(cFileTartalmaMezoNeve)) = False Then
                    Dim bOutputFile() As Byte = dt2.Rows(0)(cFileTartalmaMezoNeve)
                    ' The byte count comes from the size column, not the array length, so the
                    ' stored size must not exceed the blob's length or Write throws.
                    fs.Write(bOutputFile, 0, dt2.Rows(0)(cFileMereteMezoNeve))
                Else
                    cTempFile = ""
                End If
                fs.Close()
                Try
                    ' For company data the file must load as an image. A failed load returns ""
                    ' and the temporary file stays on disk.
                    If cTablaneve = "pt_t_cegadatok" Then
                        System.Drawing.Image.FromFile(cTempFile).Dispose()
                    End If
                Catch ex As Exception
                    Return ""
                End Try
                Return cTempFile
            End If
        Else
            GetFile2Database = ""
        End If
    End Function
    ''' <summary>
    ''' Left-justifies to a fixed width: ("ab", 5) gives "ab   ". Longer text is cut to nHossz
    ''' through SLeft.
    ''' </summary>
    Function Pad(ByVal cSzoveg As String, ByVal nHossz As Integer) As String
        If cSzoveg.Length >= nHossz Then : Return SLeft(cSzoveg, nHossz)
        Else : Return cSzoveg & Space(nHossz - cSzoveg.Length)
        End If
    End Function
    ''' <summary>
    ''' Right-justifies to a fixed width: ("ab", 5) gives "   ab". Longer text is cut the same way
    ''' as in Pad.
    ''' </summary>
    Function PadR(ByVal cSzoveg As String, ByVal nHossz As Integer) As String
        If cSzoveg.Length >= nHossz Then : Return SLeft(cSzoveg, nHossz)
        Else : Return Space(nHossz - cSzoveg.Length) & cSzoveg
        End If
    End Function
    ''' <summary>
    ''' Right-aligns a formatted number. lTizedesek is used only when two decimals go through
    ''' PenzKiir, and any other count goes through SRound.
    ''' </summary>
    Function PadSzam(ByVal i As Single, ByVal nHossz As Integer, Optional ByVal lTizedesek As Boolean = False, Optional ByVal nTizedesekSzama As Integer = 2) As String
        Dim cSzam As String
        If nTizedesekSzama = 2 Then
            cSzam = PenzKiir(i, lTizedesek)
        Else
            cSzam = SRound(i, nTizedesekSzama)
        End If
        ' Text too wide for the field becomes a row of asterisks, so width 4 with "12345" gives
        ' "****".
        If cSzam.Length > nHossz Then
            Return Repeat("*", nHossz)
        Else
            Return Space(nHossz - cSzam.Length) & cSzam
        End If
    End Function
    ''' <summary>
    ''' Builds a billing address as city, street, postcode and upper-cased country on separate
    ''' CRLF-joined lines. It returns "" when no customer row exists.
    ''' </summary>
    Function UgyfelcimeOrszaganakMegfeleloen(ByVal nPt_t_ugyfel_id As Integer) As String
        Dim cRet, cSQL As String
        cRet = ""
        cSQL = "SELECT * FROM pt_t_ugyfel WHERE id=" & nPt_t_ugyfel_id & " LIMIT 1"
        Dim dt As DataTable
        If SQL.lTransactionActive = True Then : dt = SQL.Sql2DataTableTranzakcioban(cSQL)
        Else : dt = SQL.Sql2DataTable(cSQL)
        End If
        If dt.Rows.Count = 1 Then
            With dt.Rows(0)
                cRet = Strim(.Item("Számlázási település"), "", False) & vbCrLf &
                       Strim(.Item("Számlázási cím"), "", False) & vbCrLf &
                       Strim(.Item("Számlázási irányítószám"), "", False) & vbCrLf &
                       UCase(Strim(.Item("Számlázási ország"), "", False))
            End With
        End If
        ' Removes the empty line left by a single blank field.
        cRet = Replace(cRet, vbCrLf & vbCrLf, vbCrLf)
        Return cRet
    End Function
    ''' <summary>
    ''' Fills the combo with fixed language codes, adding "Nincs" first when asked.
    ''' </summary>
    Sub Nyelv2Combo(ByVal cmb As ComboBox, ByVal lNincskivalasztvaElemKell As Boolean, ByVal cDefault As String)
        cmb.Items.Clear()
        'Nyelv:
        If lNincskivalasztvaElemKell Then cmb.Items.Add("Nincs")
        cmb.Items.Add("ENG")
        cmb.Items.Add("GER")
        cmb.Items.Add("HUN")
        cmb.Items.Add("ITA")
        cmb.Items.Add("ROM")
        cmb.Items.Add("SLK")
        ' FindStringExact returns -1 when cDefault is absent, and setting SelectedIndex to -1
        ' leaves nothing selected.
        cmb.SelectedIndex = cmb.FindStringExact(cDefault)
    End Sub
    ''' <summary>
    ''' Keeps at most one rate per date for a currency pair, matching a row stored in either order.
    ''' A missing row is inserted rounded to six decimals, and a differing stored rate is updated.
    ''' </summary>
    Public Sub ArfolyamAdatbazisbaIrasa(ByVal cPenznem As String, ByVal dDatum As Date, ByVal nArfolyam As Double, ByVal cAlapPenznem As String)
        'ismert, hogy az árfolyam napra, pénznemre és a bázispénznemre egyedi
        cPenznem = SLeft(cPenznem, 3)
        cAlapPenznem = SLeft(cAlapPenznem, 3)
        Dim cSQL As String = "SELECT * FROM pt_arfolyam WHERE [Dátum]='" & SQL.SqlDatum(dDatum) & "' AND (" &
            "    ([Pénznem]='" & SqlT(cPenznem) & "' AND [Bázis pénznem]='" & SqlT(cAlapPenznem) & "')" &
            "    OR" &
            "    ([Pénznem]='" & SqlT(cAlapPenznem) & "' AND [Bázis pénznem]='" & SqlT(cPenznem) & "')" &
            " ) LIMIT 1"
        Dim dt As DataTable
        If SQL.lTransactionActive = False Then : dt = SQL.Sql2DataTable(cSQL)
        Else : dt = SQL.Sql2DataTableTranzakcioban(cSQL)
        End If
        cSQL = ""
        If dt.Rows.Count = 0 Then
            cSQL = "INSERT INTO pt_arfolyam SET [Dátum]='" & SQL.SqlDatum(dDatum) & "',[Pénznem]='" & SqlT(cPenznem) & "',[Bázis pénznem]='" & SqlT(cAlapPenznem) & "',[Árfolyam]=" & SqlSzam(Math.Round(nArfolyam, 6))
        Else
            Dim cAF_Penznem As String = "" & dt.Rows(0)("Pénznem")
            Dim cAF_Bazispenznem As String = "" & dt.Rows(0)("Bázis pénznem")
            Dim nArfolyamIndulo As Double
            ' Case is ignored, so a stored "eur" matches "EUR".
            If String.Equals(cAF_Penznem, cPenznem, StringComparison.OrdinalIgnoreCase) _
                AndAlso String.Equals(cAF_Bazispenznem, cAlapPenznem, StringComparison.OrdinalIgnoreCase) Then
                nArfolyamIndulo = nArfolyam
            Else
                ' A row stored in reverse order gets the reciprocal, so 0.0025 is compared and
                ' saved as 400. A zero rate cannot be inverted, so the method leaves without
                ' writing.
                If nArfolyam = 0 Then Exit Sub
                nArfolyamIndulo = 1 / nArfolyam
            End If
            nArfolyamIndulo = Math.Round(nArfolyamIndulo, 6)
            ' The update runs only when the six-decimal values differ, so repeating the same rate
            ' causes no write.
            If Math.Round(CDbl(dt.Rows(0)("Árfolyam")), 6) <> nArfolyamIndulo Then
                cSQL = "UPDATE pt_arfolyam SET [Árfolyam]=" & SqlSzam(nArfolyamIndulo) & " WHERE [id]=" & dt.Rows(0)("id")
            End If
        End If
        If cSQL <> "" Then
            ' The INSERT or UPDATE runs through the same transaction-aware path as the lookup.
            If SQL.lTransactionActive = False Then : SQL.Sql2DataTable(cSQL)
            Else : SQL.Sql2DataTableTranzakcioban(cSQL)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same insert-or-update flow, but it matches only the exact currency/base order, leaves the
    ''' base code uncut and inserts the rate unrounded.
    ''' </summary>
    Public Sub ArfolyamAdatbazisbaIrasa_20260106ig(ByVal cPenznem As String, ByVal dDatum As Date, ByVal nArfolyam As Double, ByVal cAlapPenznem As String)
        'ismert, hogy az árfolyam napra, pénznemre és a bázispénznemre egyedi
        cPenznem = SLeft(cPenznem, 3)
        Dim cSQL As String = "SELECT * FROM pt_arfolyam WHERE [Dátum]='" & SQL.SqlDatum(dDatum) & "' AND [Pénznem]='" & SqlT(cPenznem) & "' AND [Bázis pénznem]='" & SqlT(cAlapPenznem) & "' LIMIT 1"
        Dim dt As DataTable
        If SQL.lTransactionActive = False Then : dt = SQL.Sql2DataTable(cSQL)
        Else : dt = SQL.Sql2DataTableTranzakcioban(cSQL)
        End If
        cSQL = ""
        If dt.Rows.Count = 0 Then
            cSQL = "INSERT INTO pt_arfolyam SET [Dátum]='" & SQL.SqlDatum(dDatum) & "',[Pénznem]='" & SqlT(cPenznem) & "',[Bázis pénznem]='" & SqlT(cAlapPenznem) & "',[Árfolyam]=" & SqlSzam(nArfolyam)
        Else
            ' Both sides are rounded to six decimals, so differences beyond that never trigger an
            ' update.
            If Math.Round(dt.Rows(0)("Árfolyam"), 6) <> Math.Round(nArfolyam, 6) Then
                cSQL = "UPDATE pt_arfolyam SET [Árfolyam]=" & SqlSzam(Math.Round(nArfolyam, 6)) & " WHERE [id]=" & dt.Rows(0)("id")
            End If
        End If
        If cSQL <> "" Then
            If SQL.lTransactionActive = False Then : dt = SQL.Sql2DataTable(cSQL)
            Else : dt = SQL.Sql2DataTableTranzakcioban(cSQL)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the rate confirmed in the dialog, or -1 when it is cancelled. Only on OK are dDatum
    ''' and nKonyvvezetesiArfolyam overwritten with the dialog's date and rate.
    ''' </summary>
    Public Function ArfolyamLekerdezese(ByVal cPenznem As String, ByRef dDatum As Date, Optional lValthatPenznemet As Boolean = False, Optional ByRef nKonyvvezetesiArfolyam As Double = 0, Optional ByVal cAlapPenznem As String = "") As Double
        'A funkció visszatérési értéke az árfolyam. A legfrissebb árfolyamadatot az adatbázisba írja mielőtt visszatérne.
        Dim frm_X_ArfolyamLekerdezo As New frm_X_ArfolyamLekerdezo
        frm_X_ArfolyamLekerdezo.cAlapPenznem = cAlapPenznem
        cPenznem = SLeft(cPenznem, 3)
        frm_X_ArfolyamLekerdezo.cmb_Penznem.Tag = SLeft(cPenznem, 3)
        CmbSelect(frm_X_ArfolyamLekerdezo.cmb_Penznem, cPenznem, False, False)
        frm_X_ArfolyamLekerdezo.dtp_Datum.Tag = dDatum
        frm_X_ArfolyamLekerdezo.dtp_Datum.Value = dDatum
        ' The currency can be changed in the dialog only when lValthatPenznemet is True.
        frm_X_ArfolyamLekerdezo.cmb_Penznem.Enabled = lValthatPenznemet
        If frm_X_ArfolyamLekerdezo.ShowDialog() = DialogResult.OK Then
            ' The rate is saved under the currency and date chosen in the dialog.
            ArfolyamAdatbazisbaIrasa(frm_X_ArfolyamLekerdezo.cmb_Penznem.Text, frm_X_ArfolyamLekerdezo.dtp_Datum.Value, frm_X_ArfolyamLekerdezo.nud_KonyvvezetesiArfolyam.Value, cAlapPenznem)
            nKonyvvezetesiArfolyam = frm_X_ArfolyamLekerdezo.nud_KonyvvezetesiArfolyam.Value
            dDatum = frm_X_ArfolyamLekerdezo.dtp_Datum.Value
            Return frm_X_ArfolyamLekerdezo.nud_KonyvvezetesiArfolyam.Value
        End If
        Return -1
    End Function
    ''' <summary>
    ''' Returns a WHERE fragment limiting document blocks to those the user's group may use. "1=1 "
    ''' means no limit.
    ''' </summary>
    Function CsoportEgedelyTombokre(Optional ByVal cTombIdFieldNeve As String = "pt_t_bizonylat_tombok_id") As String
        Dim cRetSQL As String = ""
        ' Group 1 is never restricted and skips the permission query.
        If drPt_v_t_felhasznalo_akt("pt_t_felhasznalocsoportok_id") = 1 Then Return "1=1 "
        Static cFieldName As String = ""
        If cFieldName <> cTombIdFieldNeve Then dtPt_t_bizonylat_tombok_engedelyek = Nothing
        cFieldName = cTombIdFieldNeve

        ' The group id comes from dtPt_v_t_felhasznalo, while the group 1 test above reads
        ' drPt_v_t_felhasznalo_akt.
        dtPt_t_bizonylat_tombok_engedelyek = SQL.Sql2DataTable("SELECT pt_t_bizonylat_tombok_id FROM pt_t_bizonylat_tombok_engedelyek WHERE pt_t_felhasznalocsoportok_id=" & dtPt_v_t_felhasznalo.Rows(0)("pt_t_felhasznalocsoportok_id") & " " & "")
        ' A group with no permission rows gets "1=1 ", which leaves blocks unrestricted rather
        ' than hiding all of them.
        If dtPt_t_bizonylat_tombok_engedelyek.Rows.Count = 0 Then
            cRetSQL = "1=1 "
        Else
            cRetSQL = "("
            ' Each permitted block adds one ID2EID_WhereOr term, and the terms are joined with OR.
            ' Two rows give "(A OR B ) ".
            For i As Int32 = 0 To dtPt_t_bizonylat_tombok_engedelyek.Rows.Count - 1
                cRetSQL &= ID2EID_WhereOr(dtPt_t_bizonylat_tombok_engedelyek.Rows(i)("pt_t_bizonylat_tombok_id"), "pt_t_bizonylat_tombok", cTombIdFieldNeve) & " "
                If i <> dtPt_t_bizonylat_tombok_engedelyek.Rows.Count - 1 Then cRetSQL &= "OR "
            Next
            cRetSQL &= ") "
        End If
        Return cRetSQL
    End Function
End Module
