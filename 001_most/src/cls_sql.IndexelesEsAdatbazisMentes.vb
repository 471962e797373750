' Builds the database indexes, pulls a table name out of SQL text, and makes encrypted PostgreSQL
' backups with the Devart PgSqlDump class. Indexeles issues a fixed sequence of CreateIndex calls,
' one of them guarded by a duplicate check. A backup starts in AdatbazisMentese, which stores the
' target path in the shared field cBackupRestoreFileNeve, sizes a progress bar from the database
' size and shows a modal frm_X_Dolgozom whose Dolgozz event is wired to AdatbazisMentes_csinald.
' That method dumps to a temporary file, encrypts it into the target through
' pt_filetitkosit.EncryptFile and ends the dialog by setting its DialogResult. The class field
' oPgSqlDump is also read by RestoreProgress_esemeny.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Web.UI.WebControls
Imports ICSharpCode.SharpZipLib.Zip
Partial Public Class cls_sql

    ''' <summary>
    ''' Runs every CreateIndex call in a fixed order; each call gets a table name, a column array
    ''' and sometimes further arguments, and multi-column arrays keep their column order.
    ''' </summary>
    Public Sub Indexeles(Optional lLetezoIndexTorlese_ As Boolean = False)
        ' The flag goes into a class-level field, not into any CreateIndex argument, and it is set
        ' before the first CreateIndex call.
        lLetezoIndexTorlese = lLetezoIndexTorlese_
        Me.CreateIndex("pt_fajltarolo", {"pt_t_tetel_id"}, 0)
        Me.CreateIndex("pt_fajltarolo", {"pt_t_ugyfel_id"}, 0)
        Me.CreateIndex("pt_fajltarolo", {"Megnevezés"}, 1)
        Me.CreateIndex("pt_x_reg", {"pt_t_felhasznalo_id", "Kulcs"}, 0)
        Me.CreateIndex("pt_x_szotar", {"HUN"}, 1)
        Me.CreateIndex("pt_t_felhasznalo", {"Bejelentkező név"}, 1)
        Me.CreateIndex("pt_m_bizonylat_fej", {"pt_t_bizonylat_tombok_id", "Sorszám"}, 1)
        Me.CreateIndex("pt_m_bizonylat_fej", {"Kelt"}, 0)
        Me.CreateIndex("pt_m_bizonylat_fej", {"pt_t_ugyfel_id"}, 0)
        Me.CreateIndex("pt_m_bizonylat_fej", {"Ügyfél neve"}, 0)
        Me.CreateIndex("pt_m_bizonylat_fej", {"Teljesítés dátuma"}, 0)
        Me.CreateIndex("pt_m_bizonylat_fej", {"Fizetési határidő"}, 0)
        Me.CreateIndex("pt_m_bizonylat_fej", {"pt_t_felhasznalo_id"}, 0)
        Me.CreateIndex("pt_m_bizonylat_fej", {"pt_t_bizonylat_tombok_id", "Bizonylat sorszám"}, 1)
        Me.CreateIndex("pt_m_bizonylat_fej", {"Bizonylat sorszám"}, 1)
        Me.CreateIndex("pt_m_bizonylat_fej", {"Nyugta sorszám"}, False)
        Me.CreateIndex("pt_m_bizonylat_fej", {"NAV Online Számla TransactionID"}, False)
        Me.CreateIndex("pt_m_bizonylat_fej", {"NAV Online Számla invoiceStatus"}, False)
        Me.CreateIndex("pt_m_bizonylat_fej", {"Érvénytelenített számla pt_m_bizonylat_fej_id"}, 0)

        With pt.SQL
            ' Looks for any pair of bizonylattipus id and Bizonylat sorszám that occurs more than
            ' once; LIMIT 1 stops at the first such group, so one row is enough to decide.
            Dim dt = .Sql2DataTable("SELECT DISTINCT [pt_x_bizonylattipus_id],[Bizonylat sorszám],COUNT(*) FROM pt_m_bizonylat_fej GROUP BY [pt_x_bizonylattipus_id],[Bizonylat sorszám] HAVING COUNT(*)>1 LIMIT 1")
            ' Example: two rows with the same type id and the same number give one result row, so
            ' the composite index on that pair is skipped; with no repeated pair the table is
            ' empty and the index is created.
            If dt.Rows.Count = 0 Then
                Me.CreateIndex("pt_m_bizonylat_fej", {"pt_x_bizonylattipus_id", "Bizonylat sorszám"}, 1)
            End If
        End With

        Me.CreateIndex("pt_m_bizonylat_fej", {"Ügyfél adószám"}, False)
        Me.CreateIndex("pt_m_bizonylat_fej", {"Ügyfélkód"}, False)
        Me.CreateIndex("pt_m_bizonylat_fej", {"Érvénytelenítés dátuma"}, False)
        Me.CreateIndex("pt_m_bizonylat_fej", {"Árajánlat érvényes eddig"}, False)
        Me.CreateIndex("pt_m_bizonylat_fej", {"Kapcsolattartó neve"}, False)
        Me.CreateIndex("pt_m_bizonylat_fej", {"Webes azonosító"}, False)

        ' These calls pass no third argument, so CreateIndex's own defaults apply to them.
        Me.CreateIndex("pt_m_bizonylat_kifizetett_osszegek", {"pt_m_bizonylat_fej_id"})
        Me.CreateIndex("pt_m_bizonylat_kifizetett_osszegek", {"Kifizetetés dátuma"})

        Me.CreateIndex("pt_m_bizonylat_tetel", {"pt_m_bizonylat_fej_id"}, 0)
        Me.CreateIndex("pt_m_bizonylat_tetel", {"pt_t_tetel_id"}, 0)
        Me.CreateIndex("pt_m_bizonylat_tetel", {"Tétel megnevezés"}, 0)
        Me.CreateIndex("pt_m_bizonylat_tetel", {"Megjegyzés"}, 0)
        Me.CreateIndex("pt_m_bizonylat_tetel", {"Forrás pt_m_bizonylat_tetel_id"}, 0)

        Me.CreateIndex("pt_m_bizonylat_tetel_csomagolas", {"Csomagolás sorszáma"}, 0)

        Me.CreateIndex("pt_penztarbizonylat_fejlec", {"Kelt"}, 0)
        Me.CreateIndex("pt_penztarbizonylat_fejlec", {"pt_t_hazipenztar_alapadatok_id"}, 0)
        Me.CreateIndex("pt_penztarbizonylat_fejlec", {"Sorszám"}, 0)
        Me.CreateIndex("pt_penztarbizonylat_fejlec", {"pt_t_hazipenztar_alapadatok_id", "Bizonylat sorszáma"}, 1)

        Me.CreateIndex("pt_penztarbizonylat_tetel", {"pt_penztarbizonylat_fejlec_id"}, 0)
        Me.CreateIndex("pt_penztarbizonylat_tetel", {"Készpénzforgalmi jogcím"}, 0)
        Me.CreateIndex("pt_penztarbizonylat_tetel", {"Könyvelési számlaszám"}, 0)
        Me.CreateIndex("pt_penztarbizonylat_tetel", {"Szöveg"}, 0)

        Me.CreateIndex("pt_t_bizonylat_tombok", {"Tömb elnevezése"}, 0)

        Me.CreateIndex("pt_t_telepules", {"Irányítószám"}, 0)
        Me.CreateIndex("pt_t_telepules", {"Település neve"}, 0)
        Me.CreateIndex("pt_t_telepules", {"Ország"}, 0)

        Me.CreateIndex("pt_t_tetel", {"Megnevezés"}, 0)
        Me.CreateIndex("pt_t_tetel", {"Cikkszám"}, False, False, False, "varchar_pattern_ops")
        Me.CreateIndex("pt_t_tetel", {"Vonalkód"}, 0)
        Me.CreateIndex("pt_t_tetel", {"Pénztárgépen termékkód"}, 0)
        Me.CreateIndex("pt_t_tetel", {"pt_t_tetel_csoport_id"}, 0)
        Me.CreateIndex("pt_t_tetel", {"Aktív"}, 0)
        Me.CreateIndex("pt_t_tetel", {"Szolgáltatás"}, 0)

        Me.CreateIndex("pt_t_tetel_partner_cikkszam", {"pt_t_ugyfel_id", "pt_t_tetel_id"}, 1)
        Me.CreateIndex("pt_t_tetel_partner_cikkszam", {"pt_t_ugyfel_id", "Partner oldali cikkszám"}, 1)

        Me.CreateIndex("pt_t_tetel_vonalkodok", {"pt_t_tetel_id"}, 0)
        Me.CreateIndex("pt_t_tetel_vonalkodok", {"Vonalkód"}, 1)
        Me.CreateIndex("pt_t_tetel_ifa", {"pt_t_tetel_id"}, 1)

        Me.CreateIndex("pt_t_ugyfel", {"Ügyfélkód"}, 0)
        Me.CreateIndex("pt_t_ugyfel", {"Számlázási név"}, 0)
        Me.CreateIndex("pt_t_ugyfel", {"Adószám"}, 0)
        Me.CreateIndex("pt_t_ugyfel", {"Adószám közösségi"}, 0)

        Me.CreateIndex("pt_x_menurendszer", {"Főmenü elem neve"}, 0)

        Me.CreateIndex("pt_m_bizonylat_fej", {"pt_t_bizonylat_tombok_eid", "Bizonylat sorszám"}, 1)

        'Emléketeztetők gyorsítás miatt:
        Me.CreateIndex("pt_emlekezteto", {"Címzett pt_t_felhasznalo_id", "Figyelmeztetés időpontja"}, 0)
        'Hosszú emlélkeztetőknél
        Me.CreateIndex("pt_emlekezteto", {"Egyéb hivatkozási szám"}, 0)

        'superpos értesítésekhez
        Me.CreateIndex("pt_x_login_naplo", {"pt_t_felhasznalo_id", "Bejelentkezés időpontja"}, 0)

        'Dokuiktatáshoz kell
        Me.CreateIndex("pt_t_doku_iktatokonyv_targy", {"pt_t_doku_iktatokonyv_id"})
        Me.CreateIndex("pt_doku_iktatas", {"Iktatás dátuma"})
        Me.CreateIndex("pt_doku_iktatas", {"pt_t_felhasznalo_id"})
        Me.CreateIndex("pt_doku_iktatas", {"pt_t_doku_iktatokonyv_id"})
        Me.CreateIndex("pt_doku_iktatas", {"Érkezés-küldés dátuma"})
        Me.CreateIndex("pt_doku_iktatas", {"Elintézés határideje"})
        Me.CreateIndex("pt_doku_iktatas", {"pt_t_ugyfel_id"})
        Me.CreateIndex("pt_doku_iktatas", {"Tárgy"})
        Me.CreateIndex("pt_doku_iktatas", {"Kulcsszó 1"})
        Me.CreateIndex("pt_doku_iktatas", {"Kulcsszó 2"})
        Me.CreateIndex("pt_doku_iktatas", {"Kulcsszó 3"})
        Me.CreateIndex("pt_doku_iktatas", {"pt_sz_bejelentetthiba_id"})
        Me.CreateIndex("pt_doku_iktatas", {"Kelt"})
        Me.CreateIndex("pt_doku_iktatas", {"Egyedi külső sorszám"})

        Me.CreateIndex("pt_sz_bejelentetthiba", {"Kelt"})
        Me.CreateIndex("pt_sz_bejelentetthiba", {"Sorszám"})
        Me.CreateIndex("pt_sz_bejelentetthiba", {"Hibajegy sorszáma"})
        Me.CreateIndex("pt_sz_bejelentetthiba", {"pt_t_sz_statusz_id"})
        Me.CreateIndex("pt_sz_bejelentetthiba", {"pt_doku_iktatas_id"})
        Me.CreateIndex("pt_sz_bejelentetthiba", {"Munkalap sorszáma"})
        Me.CreateIndex("pt_sz_bejelentetthiba", {"Rontott"})
        Me.CreateIndex("pt_sz_bejelentetthiba", {"pt_t_sz_szerviz_id"})
        Me.CreateIndex("pt_sz_bejelentetthiba", {"pt_t_ugyfel_id"})

        Me.CreateIndex("pt_sz_bejelentetthiba", {"Javította pt_t_felhasznalo_id"})

        Me.CreateIndex("pt_sz_bejelentetthiba", {"pt_x_fontossag_id"})
        Me.CreateIndex("pt_sz_bejelentetthiba_jarmu", {"pt_sz_bejelentetthiba_id"})
        Me.CreateIndex("pt_sz_bejelentetthiba_jarmu", {"pt_t_jarmu_id"})
        Me.CreateIndex("pt_sz_bejelentetthiba_raforditas", {"pt_t_tetel_id"})
        Me.CreateIndex("pt_sz_bejelentetthiba_raforditas", {"pt_m_bizonylat_tetel_id"})
        Me.CreateIndex("pt_sz_bejelentetthiba_raforditas", {"pt_sz_bejelentetthiba_id"})
        Me.CreateIndex("pt_sz_bejelentetthiba_raforditas", {"Számlázandó munkalap tétel"})
        Me.CreateIndex("pt_doku_iktatas_kaptak", {"pt_doku_iktatas_id"})
        Me.CreateIndex("pt_doku_iktatas_kaptak", {"pt_t_felhasznalo_id"})
        Me.CreateIndex("pt_doku_iktatas_megtekintes", {"pt_doku_iktatas_id"})
        Me.CreateIndex("pt_doku_iktatas_megtekintes", {"pt_t_felhasznalo_id"})

        Me.CreateIndex("pt_m_bizonylat_fej_tavszamla", {"pt_m_bizonylat_fej_id"})

        Me.CreateIndex("pt_t_ugyfel_tetelcsoport_kedvezmeny", {"pt_t_ugyfel_id", "pt_t_tetel_csoport_id"})

        Me.CreateIndex("pt_pzt_nyugta", {"pt_t_penztargep_id"})
        Me.CreateIndex("pt_pzt_nyugta", {"Nyugta kelt"})
        Me.CreateIndex("pt_pzt_nyugta", {"pt_t_tetel_id"})
        Me.CreateIndex("pt_pzt_nyugta", {"Nyugta sorszám"})
        Me.CreateIndex("pt_pzt_nyugta", {"tmp"})

        Me.CreateIndex("pt_t_tetel_keresztreferencia_cikkszam", {"Keresztreferencia cikkszám"}, False, False, False, "varchar_pattern_ops")
        Me.CreateIndex("pt_t_tetel_keresztreferencia_cikkszam", {"Keresztreferencia gyártmány"})
        Me.CreateIndex("pt_t_tetel_keresztreferencia_cikkszam", {"pt_t_tetel_id"})
        Me.CreateIndex("pt_t_tetel_csoport_es_pt_t_arkategoria_csoport_arres", {"pt_t_arkategoria_csoport_id", "pt_t_tetel_csoport_id"}, 1)

        Me.CreateIndex("pt_r_rendelesre_feladott_tetelek", {"Kelt"})
        Me.CreateIndex("pt_r_rendelesre_feladott_tetelek", {"pt_t_tetel_id"})
        Me.CreateIndex("pt_r_rendelesre_feladott_tetelek", {"pt_t_ugyfel_id"})
        Me.CreateIndex("pt_r_rendelesre_feladott_tetelek", {"Beérkezett mennyiség"})
        Me.CreateIndex("pt_r_rendelesre_feladott_tetelek", {"Mennyiség"})
        Me.CreateIndex("pt_r_rendelesre_feladott_tetelek", {"Beszerzési csoport kód"})
        Me.CreateIndex("pt_r_rendelesre_feladott_tetelek", {"pt_m_bizonylat_tetel_id"})

        Me.CreateIndex("pt_gy_keszlet_foglalas", {"pt_t_tetel_id"})
        Me.CreateIndex("pt_gy_keszlet_foglalas", {"pt_t_ugyfel_id"})
        Me.CreateIndex("pt_gy_keszlet_foglalas", {"pt_t_raktarak_id"})

        Me.CreateIndex("pt_raktar_keszlet", {"pt_t_tetel_id"})
        Me.CreateIndex("pt_raktar_keszlet", {"pt_t_raktarak_id"})
        Me.CreateIndex("pt_raktar_keszlet", {"Mennyiség"})

        Me.CreateIndex("pt_raktar_mozgas_tetel_gyariszam", {"Gyári szám"})

        Me.CreateIndex("pt_raktar_keszlet_lejaratidatum", {"pt_raktar_keszlet_id"})
        Me.CreateIndex("pt_raktar_keszlet_lejaratidatum", {"Lejárati dátum"})

        Me.CreateIndex("pt_raktar_mozgas_fej", {"Kelt"})
        Me.CreateIndex("pt_raktar_mozgas_fej", {"Rögzítés időpontja"})
        Me.CreateIndex("pt_raktar_mozgas_fej", {"Érvénytelenített pt_raktar_mozgas_fej_id"})
        Me.CreateIndex("pt_raktar_mozgas_fej", {"Alap pt_t_raktarak_id"})
        Me.CreateIndex("pt_raktar_mozgas_fej", {"Partner pt_t_raktarak_id"})
        Me.CreateIndex("pt_raktar_mozgas_fej", {"Partner pt_t_ugyfel_id"})
        Me.CreateIndex("pt_raktar_mozgas_fej", {"pt_t_felhasznalo_id"})
        Me.CreateIndex("pt_raktar_mozgas_fej", {"Irány"})

        Me.CreateIndex("pt_raktar_mozgas_tetel", {"pt_raktar_mozgas_fej_id"})
        Me.CreateIndex("pt_raktar_mozgas_tetel", {"pt_t_tetel_id"})
        Me.CreateIndex("pt_raktar_mozgas_tetel", {"Tétel nettó egységár"})

        Me.CreateIndex("pt_bejovoszamla_fej", {"Költséghely"})

        Me.CreateIndex("pt_t_jarmu", {"Rendszám"})
        Me.CreateIndex("pt_t_jarmu", {"pt_t_tetel_gyartmany_id"})

        Me.CreateIndex("pt_t_tetel_mennyisegi_kedvezmeny", {"pt_t_tetel_id"})

        Me.CreateIndex("pt_t_tetel_artortenet", {"pt_t_tetel_id"})
        Me.CreateIndex("pt_t_tetel_artortenet", {"Dátum"})

        Me.CreateIndex("pt_m_adr_fej", {"pt_t_felhasznalo_id"})
        Me.CreateIndex("pt_m_adr_fej", {"Kelt"})

        Me.CreateIndex("pt_m_adr_tetel", {"pt_t_tetel_id"})
        Me.CreateIndex("pt_m_adr_tetel", {"pt_t_tetel_id"})
        Me.CreateIndex("pt_m_adr_tetel", {"pt_t_ugyfel_id"})
        Me.CreateIndex("pt_m_adr_tetel", {"pt_m_adr_fej_id"})

        Me.CreateIndex("pt_raktar_tetel_atlagar", {"pt_raktar_mozgas_tetel_id", "pt_t_raktarak_id"}, 1)
        Me.CreateIndex("pt_raktar_tetel_atlagar", {"pt_t_tetel_id", "pt_t_raktarak_id", "Dátum"})
        Me.CreateIndex("pt_vies_adoszam_lekerdezes_naplo", {"Országkód", "Adószám", "Lekérés időpontja"})
    End Sub


    ''' <summary>
    ''' Returns the first word after " FROM ". The match is case-sensitive and needs spaces on both
    ''' sides, so lowercase "from" or a line break before the table name is not found.
    ''' </summary>
    Public Function GetTablaNeveFromSql(cSQL As String) As String
        On Error GoTo hiba
        Dim cSort As String = ""

        ' Splitting on " FROM " gives one segment more than there are FROM keywords, so more than
        ' two segments means several FROM clauses, for example from a subquery.
        Dim cTomb() As String = Split(cSQL, " FROM ")
        If cTomb.Count > 2 Then
            For i As Int32 = 1 To UBound(cTomb)
                ' A segment whose pt.SLeft(segment, 1) value is "[" is skipped. Example: "SELECT
                ' (SELECT 1 FROM [x] y) a FROM tbl WHERE z" skips "[x] y) a" and returns "tbl".
                If pt.SLeft(cTomb(i), 1) <> "[" Then
                    ' A matching segment with no space after the name makes InStr return 0, so Mid
                    ' gets length -1 and fails, which jumps to hiba.
                    Return Mid(cTomb(i), 1, InStr(cTomb(i), " ") - 1)
                End If
            Next
        End If


        ' Used for a single FROM, or when every later segment starts with "[". Example: "SELECT *
        ' FROM t WHERE a=1" gives "t WHERE a=1" here.
        cSort = Mid(cSQL, InStr(cSQL, " FROM ") + 6)

        ' A name that ends the string has no following space and is returned as it is.
        If InStr(cSort, " ") > 0 Then
            cSort = Mid(cSort, 1, InStr(cSort, " ") - 1)
        End If
        Return cSort
' Any runtime error in the function ends here and is raised again as error 1, with the SQL text in
' the message.
hiba:
        Err.Raise(1, , "A pt.GetTablaNeveFromSql függvény nem tudta megállapítani a tábla nevét ebből az SQL parancsból: " & cSQL)
    End Function

    ''' <summary>
    ''' The return type is not declared, so the result is an Object: a Boolean on the dialog path
    ''' and a DialogResult value when the text is empty.
    ''' </summary>
    Public Function AdatbazisMentese(cFileName As String, Optional cDolgozomSzoveg As String =
                                     "Adatbázis mentése folyamatban, kérem várjon...")
        cDolgozomSzoveg = pt_dic.x(cDolgozomSzoveg)
        ' AdatbazisMentes_csinald reads this shared field as its target path, so it has to be set
        ' before that method runs.
        cBackupRestoreFileNeve = cFileName
        fd = New frm_X_Dolgozom
        pt.frm_Main_ref.tmr_KeepAlive.Enabled = False ' Számlázás miatt, isalive lekérdezés karbantartása

        ' The text here is the result of pt_dic.x on the parameter, and an empty result selects
        ' the direct call without a dialog.
        If (cDolgozomSzoveg <> "") Then
            AddHandler fd.Dolgozz, AddressOf AdatbazisMentes_csinald
            ' The progress maximum is the database size from pg_database_size divided by 1024, the
            ' same kilobyte unit the backup loop uses for the temp file. Quotes in the name are
            ' doubled so it stays a valid SQL string literal.
            fd.Usr_ProgressBar1.Start(pt.SQL.Sql2DataTable("SELECT pg_database_size('" & Replace(pt.SQL.PGcon.Database, "'", "''") & "')").Rows(0).Item(0) / 1024, 1)

            If fd.Enabled = False Then
                fd.Enabled = True
            End If

            fd.lBackGroundWorkerUse = False

            fd.Label1.Text = cDolgozomSzoveg
            Application.UseWaitCursor = True
            ' ShowDialog blocks until something sets the form's DialogResult.
            ' AdatbazisMentes_csinald sets OK on success, and its error path sets Cancel on
            ' frmDolg.
            fd.ShowDialog()

            Return IIf(fd.DialogResult = Windows.Forms.DialogResult.OK, True, False)
        Else
            ' Without a dialog the work runs at once on the calling thread, and OK is returned
            ' whatever the outcome.
            AdatbazisMentes_csinald(fd)
            Return DialogResult.OK
        End If
    End Function

    ''' <summary>
    ''' Static counter keeps its value across events; only every 100th event adds one BlockSize to
    ''' nPgRestoreOffset. Example: events 1 to 99 change nothing, and event 100 adds BlockSize and
    ''' resets the counter to 0.
    ''' </summary>
    Public Sub RestoreProgress_esemeny(sender As Object, e As Devart.Data.PostgreSql.RestoreProgressEventArgs)
        Static nSorSzamlalo As Int32
        nSorSzamlalo += 1

        If nSorSzamlalo Mod 100 = 0 Then
            nSorSzamlalo = 0
            Try
                ' Any exception, for example oPgSqlDump still being Nothing, is swallowed so the
                ' event handler never throws.
                nPgRestoreOffset += oPgSqlDump.BlockSize
            Catch ex As Exception
            End Try
        End If

    End Sub


    Public Sub AdatbazisMentes_csinald(ByRef fDolgozom As frm_X_Dolgozom)
        On Error GoTo hiba
        ' Saved before anything else so both exit paths can put the original commit timeout back.
        Dim nCommitTimeout_eredeti As Integer = PGcon.CommitTimeout

        ' Any existing backup at the target path is deleted first, so after a failure it is gone,
        ' not left in its old state.
        If IO.File.Exists(cBackupRestoreFileNeve) Then
            IO.File.Delete(cBackupRestoreFileNeve)
        End If

        ' Restored to the saved value on both the success path and the error path below.
        PGcon.CommitTimeout = 0

        ' Stored in the class field, not in a local, so the dump object stays reachable from other
        ' members such as RestoreProgress_esemeny.
        oPgSqlDump = New Devart.Data.PostgreSql.PgSqlDump(PGcon)
        oPgSqlDump.Schema = PGcon.Schema
        Application.DoEvents()

        ' A GUID name avoids clashes with other temp files. The file is created and closed at once
        ' so FileLen in the loop below finds it even before the dump writes anything.
        Dim cFileNeveTmp As String = IO.Path.Combine(IO.Path.GetTempPath(), $"{Guid.NewGuid.ToString()}.tmp")
        IO.File.Create(cFileNeveTmp).Dispose()

        Application.DoEvents()

        ' Large-object data goes into the dump, and no DROP statements are written.
        oPgSqlDump.IncludeBlob = True
        oPgSqlDump.IncludeDrop = False
        ' Paired with IdleTimerElapsedReStart after the wait loop. An error jumps to hiba, which
        ' does not call the restart.
        IdleTimerElapsedStop()

        ' BeginBackup returns at once, and the dump runs while this thread polls its progress.
        Dim iAsyncResult As IAsyncResult = oPgSqlDump.BeginBackup(cFileNeveTmp)
        Dim nFileMeret As Int32 = 0

        ' Busy-wait on the calling thread: the loop has no sleep and does not call DoEvents.
        While (Not iAsyncResult.IsCompleted)
            ' Bytes are turned into kilobytes to match the progress maximum. Assigning the Double
            ' quotient to Int32 rounds it.
            Dim nNewFileMeret As Int32 = FileLen(cFileNeveTmp) / 1024

            If (nNewFileMeret > 0) Then
                ' The bar moves by the growth since the last poll. Example: 300 KB before and 512
                ' KB now gives Lepj(212), and the stored size becomes 512.
                fDolgozom.Usr_ProgressBar1.Lepj(nNewFileMeret - nFileMeret)
                nFileMeret = nNewFileMeret
            End If
        End While

        ' The dump size does not have to match the pg_database_size estimate, so the bar is set to
        ' full when the backup is done.
        fDolgozom.Usr_ProgressBar1.ProgressBar1.Value = fDolgozom.Usr_ProgressBar1.ProgressBar1.Maximum
        IdleTimerElapsedReStart()

        ' Only the encrypted copy is written to the target path, and the plain dump is then
        ' deleted.
        pt_filetitkosit.EncryptFile(cFileNeveTmp, cBackupRestoreFileNeve)
        IO.File.Delete(cFileNeveTmp)
        PGcon.CommitTimeout = nCommitTimeout_eredeti
        ' Setting DialogResult on the modal form closes it, so ShowDialog in AdatbazisMentese
        ' returns OK.
        fDolgozom.DialogResult = Windows.Forms.DialogResult.OK
        Exit Sub

' The error path resets the commit timeout, reports the error through pt.HibaUz and cancels
' frmDolg, which is a different field from the fd form that AdatbazisMentese shows.
hiba:
        PGcon.CommitTimeout = nCommitTimeout_eredeti
        pt.HibaUz("A biztonsági mentés közben hiba történt.", Err.GetException())
        Me.frmDolg.DialogResult = Windows.Forms.DialogResult.Cancel
        ' If the error happened before the temp name was assigned, the variable is Nothing and
        ' File.Exists returns False, so nothing is deleted.
        If IO.File.Exists(cFileNeveTmp) Then
            IO.File.Delete(cFileNeveTmp)
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Synchronous form of the backup: no progress polling and no idle timer calls, and it uses the
    ''' default PgSqlDump settings for schema, blobs and drops set below.
    ''' </summary>
    Public Sub AdatbazisMentes_csinald_20200316ig()
        On Error GoTo hiba

        If IO.File.Exists(cBackupRestoreFileNeve) Then
            IO.File.Delete(cBackupRestoreFileNeve)
        End If

        Dim nCommitTimeout_eredeti As Integer = PGcon.CommitTimeout
        PGcon.CommitTimeout = 0

        oPgSqlDump = New Devart.Data.PostgreSql.PgSqlDump(PGcon)
        oPgSqlDump.Schema = PGcon.Schema
        Application.DoEvents()

        ' GetTempFileName already creates an empty file, so no separate create is needed here.
        Dim cFileNeveTmp As String = IO.Path.GetTempFileName()
        Application.DoEvents()

        oPgSqlDump.IncludeBlob = True
        oPgSqlDump.IncludeDrop = False

        If pt.Fejlesztes Then
        End If

        ' EndBackup blocks until the backup started by BeginBackup finishes, so the temp file is
        ' complete before it is encrypted.
        oPgSqlDump.EndBackup(oPgSqlDump.BeginBackup(cFileNeveTmp))
        pt_filetitkosit.EncryptFile(cFileNeveTmp, cBackupRestoreFileNeve)
        IO.File.Delete(cFileNeveTmp)
        PGcon.CommitTimeout = nCommitTimeout_eredeti
        Exit Sub

hiba:
        pt.HibaUz("A biztonsági mentés közben hiba történt.", Err.GetException())
        frmDolg.DialogResult = Windows.Forms.DialogResult.Cancel
        Exit Sub
    End Sub

    ''' <summary>
    ''' Writes a plain, unencrypted dump of the database on pt.SQL.PGcon straight to cFileName, with
    ''' no temp file and no progress display. Errors are not caught here.
    ''' </summary>
    Public Sub UjPgDump(ByVal cFileName As String)
        Dim DatabseBackup As New Devart.Data.PostgreSql.PgSqlDump
        DatabseBackup.Connection = pt.SQL.PGcon
        DatabseBackup.Backup(cFileName)
    End Sub


    ''' <summary>
    ''' Backs up a named database, not the current one, to an encrypted file. Returns True on
    ''' success and False on any error.
    ''' </summary>
    Public Function EgyAdatbazisMentese(cDatabaseName As String, cBackupRestoreFileNeve_ As String) As Boolean
        On Error GoTo hiba
        fd = New frm_X_Dolgozom

        ' A path with one leading backslash gets a second one. Example: "\srv\share\a.bak" becomes
        ' "\\srv\share\a.bak", while a path that already starts with "\\" is left as it is.
        If Mid(cBackupRestoreFileNeve_, 1, 1) = "\" And Mid(cBackupRestoreFileNeve_, 1, 2) <> "\\" Then
            cBackupRestoreFileNeve_ = "\" & cBackupRestoreFileNeve_
        End If

        If IO.File.Exists(cBackupRestoreFileNeve_) Then
            IO.File.Delete(cBackupRestoreFileNeve_)
        End If

        Dim nCommitTimeout_eredeti As Integer = PGcon.CommitTimeout
        PGcon.CommitTimeout = 0

        ' The database name can only be changed on a closed connection, so an open one is closed
        ' first.
        If PGcon.State = ConnectionState.Open Then
            PGcon.Close()
        End If

        ' The shared PGcon is left connected to cDatabaseName after this method returns.
        PGcon.Database = cDatabaseName
        PGcon.Open()

        ' A local dump object that hides the class field, so oPgSqlDump as seen by
        ' RestoreProgress_esemeny does not change.
        Dim oPgSqlDump As New Devart.Data.PostgreSql.PgSqlDump(PGcon)
        Application.DoEvents()

        Dim cFileNeveTmp As String = IO.Path.GetTempFileName()
        Application.DoEvents()

        oPgSqlDump.IncludeBlob = True
        oPgSqlDump.IncludeDrop = False

        ' Blocks until the dump is complete. Encryption and deleting the temp file then follow in
        ' the same way as in the main backup path.
        oPgSqlDump.EndBackup(oPgSqlDump.BeginBackup(cFileNeveTmp))
        Application.DoEvents()

        pt_filetitkosit.EncryptFile(cFileNeveTmp, cBackupRestoreFileNeve_)
        Application.DoEvents()

        IO.File.Delete(cFileNeveTmp)
        Application.DoEvents()

        PGcon.CommitTimeout = nCommitTimeout_eredeti

        Return True

' Every error ends here with False; the target file has already been deleted by then, and the temp
' file and commit timeout are left as they are.
hiba:
        Return False
    End Function


End Class
