' Copies registry records from a source SQL Server database into the application's own document
' registry, one selected registry book at a time. The link handler connects to the source with the
' typed credentials, checks the source administrator password and lists the book names. The OK
' handler first maps source users to target users, then for each ticked book creates a new target
' book and copies every document with its customer, keywords, recipients and attached files. The
' MsSql2* helpers run on the shared source connection, while the target is written through pt.SQL.
' The link must therefore be used before OK.
Imports System.Data.SqlClient
Imports System.IO
Public Class frm_F_ImportIratProgrambol
    ''' <summary>
    ''' Chunk size of 1 048 576 bytes (1 MiB) used by ZipDeCompress for each read from the archive
    ''' stream.
    ''' </summary>
    Const nBufferSize As Integer = 1048576

    ''' <summary>
    ''' Folder taken from the TEMP environment variable; Sql2File writes the extracted blobs here
    ''' and they are decompressed in place.
    ''' </summary>
    Dim cTmpPath As String = Environ("TEMP")

    ' Adatbázis kapcsolat:
    Dim con As SqlConnection
    ' Kapcsolati paraméterek:
    Dim bld As New SqlConnectionStringBuilder

    ' Az iRAT rendszer felhasználóazonosító-azonosítója és a MOST rendszer felhasználóazonosítója közötti kapcsolat:
    Dim aPT_T_Felhasznalo_iRAT_ID() As Integer
    ''' <summary>
    ''' Parallel arrays sized to the source user count in cmd_Rendben: index i pairs a source user
    ''' ID with its target ID, and IratUserId2MostUserId searches them linearly.
    ''' </summary>
    Dim aPT_T_Felhasznalo_MOST_ID() As Integer

    ''' <summary>
    ''' Runs the whole import and then closes the dialog with OK. It relies on con already being
    ''' open from lnk_SqlKapcsolodas_LinkClicked, because every MsSql2DataTable call here reads the
    ''' source through it.
    ''' </summary>
    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Dim i As Integer
        Dim iX As Integer
        Dim nIratok As System.Data.DataTable
        Dim nDb As Integer
        Dim iXX As Integer
        Dim nSorszam As Integer
        Dim nIktatokonyvId As Integer
        Dim nIratUgyfelId As Integer
        Dim nIratMasolatotKapnak As System.Data.DataTable

        ' Ellenőrzések:
        If chklst_Iktatokonyvek.CheckedItems.Count = 0 Then
            pt.SetError(chklst_Iktatokonyvek, ErrorProvider1, "Ki kell választani legalább egy iktatókönyvet.")
            Exit Sub
        End If

        ' Input is locked for the whole run because the loop below calls Application.DoEvents,
        ' which would otherwise let the user click again or close the form mid-import.
        Me.UseWaitCursor = True
        TabControl1.Enabled = False
        cmd_Megsem.Enabled = False
        cmd_Rendben.Enabled = False
        Label21.Enabled = False
        Label22.Enabled = False
        ProgressBar1.Maximum = 0
        ' Előszükség: (hogy lehessen a progressbar-t incrementálni). Maximum meghatározása.
        For i = 0 To chklst_Iktatokonyvek.Items.Count - 1
            If chklst_Iktatokonyvek.GetItemCheckState(i) = CheckState.Checked Then
                nIratok = MsSql2DataTable("SELECT COUNT(*) FROM PT_Irat LEFT JOIN PT_T_Iratcsoportok ON PT_T_Iratcsoportok.ID=PT_Irat.PT_T_Iratcsoportok_ID WHERE PT_T_Iratcsoportok.[Irattcsoport megnevezése]='" & MsSqlT(chklst_Iktatokonyvek.Items(i)) & "'")
                If nIratok.Rows.Count = 1 Then
                    ProgressBar1.Maximum += pt.Sval(nIratok.Rows(0)(0))
                End If
            End If
        Next
        ' State reused across all documents of all books and reset per document where needed.
        ' nSorszam is not reset per book, so numbering runs on across books: 3 documents in the
        ' first book and 2 in the second get 1..5.
        Dim aKulcsszavak(2) As String
        Dim cIratSzuloNev As String = ""
        Dim cHataridosSql As String = ""
        Dim cElintezesDatumaSql As String = ""
        Dim nIratId As Integer = 0
        Dim cFajlNev As String = ""
        Dim cTevesTetelSql As String = ""

        ' ************************* Felhasználók átemelése ***************************
        Dim nFelhasznalok As System.Data.DataTable = MsSql2DataTable("SELECT * FROM PT_T_Felhasznalo WHERE [ID]<>1")
        ReDim aPT_T_Felhasznalo_iRAT_ID(nFelhasznalok.Rows.Count - 1)
        ReDim aPT_T_Felhasznalo_MOST_ID(nFelhasznalok.Rows.Count - 1)
        For i = 0 To nFelhasznalok.Rows.Count - 1
            aPT_T_Felhasznalo_iRAT_ID(i) = CInt(nFelhasznalok.Rows(i)("ID"))
            ' Matches users by display name. A missing user is inserted into group 1 with the
            ' source password encrypted, and the variable passed last then holds the new target
            ' ID.
            Dim nFc As System.Data.DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_felhasznalo WHERE [Név]='" & pt.SqlT(nFelhasznalok.Rows(i)("Név")) & "' LIMIT 1")
            If nFc.Rows.Count = 0 Then
                pt.SQL.Sql2Execute("INSERT INTO pt_t_felhasznalo SET [Név]='" & pt.SqlT(nFelhasznalok.Rows(i)("Név")) & "',[Bejelentkező név]='" & pt.SqlT(nFelhasznalok.Rows(i)("Bejelentkező név")) & "',[pt_t_felhasznalocsoportok_id]=1,[Jelszó]='" & pt.EncryptData(pt.Strim(nFelhasznalok.Rows(i)("Jelszó"))) & "'", False, aPT_T_Felhasznalo_MOST_ID(i))
            Else
                aPT_T_Felhasznalo_MOST_ID(i) = nFc.Rows(0)("id")
            End If
        Next
        ' ****************************************************************************

        ' Végigmegyunk az ikatókönyveken:
        For i = 0 To chklst_Iktatokonyvek.Items.Count - 1
            If chklst_Iktatokonyvek.GetItemCheckState(i) = CheckState.Checked Then
                ' Always creates a fresh target book named from the source name plus the current
                ' timestamp, so importing the same book twice yields two separate target books.
                pt.SQL.Sql2Execute("INSERT INTO pt_t_doku_iktatokonyv SET [Iktatókönyv neve]='" & pt.SqlT(chklst_Iktatokonyvek.Items(i)) & " " & Format(Now(), "yyyy.MM.dd HH:mm:ss") & " (átvett)' ", False, nIktatokonyvId)
                ' Documents are read in registration-date order, so the running nSorszam follows
                ' that order.
                nIratok = MsSql2DataTable("SELECT PT_Irat.*, PT_T_Ugyfel.[Ügyfél neve] FROM PT_Irat LEFT JOIN PT_T_Iratcsoportok ON PT_T_Iratcsoportok.ID=PT_Irat.PT_T_Iratcsoportok_ID LEFT JOIN PT_T_Ugyfel ON PT_T_Ugyfel.ID=PT_Irat.PT_T_Ugyfel_ID WHERE PT_T_Iratcsoportok.[Irattcsoport megnevezése]='" & MsSqlT(chklst_Iktatokonyvek.Items(i)) & "' ORDER BY [Iktatás dátuma]")
                For nDb = 0 To nIratok.Rows.Count - 1
                    ' Documents without a customer name are filed under the name "ismeretlen". The
                    ' customer is then found by exact billing name or created, and nIratUgyfelId
                    ' receives its ID either way.
                    cIratSzuloNev = IIf(pt.Strim(nIratok.Rows(nDb)("Ügyfél neve")) = "", "ismeretlen", pt.Strim(nIratok.Rows(nDb)("Ügyfél neve")))
                    Dim nUgyfelek As System.Data.DataTable = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_ugyfel WHERE [Számlázási név]='" & pt.SqlT(cIratSzuloNev) & "' LIMIT 1")
                    If nUgyfelek.Rows.Count = 0 Then
                        pt.SQL.Sql2Execute("INSERT INTO pt_t_ugyfel SET [Számlázási név]='" & pt.SqlT(cIratSzuloNev) & "'", False, nIratUgyfelId)
                    Else
                        nIratUgyfelId = nUgyfelek.Rows(0)("id")
                    End If
                    nUgyfelek.Dispose()


                    ' Iratszöveges témák előkészítése:
                    aKulcsszavak = {"", "", ""}
                    Dim nIratszovegesTemak As System.Data.DataTable = MsSql2DataTable("SELECT TOP 3 [Kulcsszó] FROM PT_Irat_Kulcsszo WHERE [PT_Irat_ID]=" & nIratok.Rows(nDb)("ID"))
                    For iX = 0 To nIratszovegesTemak.Rows.Count - 1
                        aKulcsszavak(iX) = pt.Strim(nIratszovegesTemak.Rows(iX)("Kulcsszó"))
                    Next

                    ' Each optional SQL fragment ends in a comma and is spliced into the INSERT
                    ' just before [pt_t_ugyfel_id], so an empty fragment simply drops those
                    ' columns.
                    cHataridosSql = ""
                    cElintezesDatumaSql = ""
                    If Not IsDBNull(nIratok.Rows(nDb)("Elintézési határidő")) Then
                        cHataridosSql = "[Elintézés határideje]='" & pt.SQL.SqlDatum(nIratok.Rows(nDb)("Elintézési határidő"), False) & "',[Határidős]=TRUE,"
                    End If
                    If Not IsDBNull(nIratok.Rows(nDb)("Elintézés dátuma")) Then
                        cElintezesDatumaSql = "[Elintézés dátuma]='" & pt.SQL.SqlDatum(nIratok.Rows(nDb)("Elintézés dátuma"), False) & "',[Elintézte pt_t_felhasznalo_id]=" & IratUserId2MostUserId(nIratok.Rows(nDb)("Címzett PT_T_Felhasznalo_ID")) & ","
                    Else
                        ' When the source has no completion date and the checkbox is ticked, the
                        ' document is marked completed now by its addressee. Otherwise the
                        ' completion columns stay unset.
                        If chk_AmiNemElintezettAzMaLegyenElintezett.CheckState = CheckState.Checked Then
                            cElintezesDatumaSql = "[Elintézés dátuma]=NOW(),[Elintézte pt_t_felhasznalo_id]=" & IratUserId2MostUserId(nIratok.Rows(nDb)("Címzett PT_T_Felhasznalo_ID")) & ","
                        End If
                    End If
                    nSorszam += 1

                    cTevesTetelSql = ""
                    If Not IsDBNull(nIratok.Rows(nDb)("Téves iktatásra bejelölve dátum")) Then
                        cTevesTetelSql = "[Téves iktatás]=TRUE,[Tévessé tevés dátuma]='" & pt.SQL.SqlDatum(nIratok.Rows(nDb)("Téves iktatásra bejelölve dátum")) & "',[Tévessé tette pt_t_felhasznalo_id]=" & IratUserId2MostUserId(nIratok.Rows(nDb)("Iktatást végezte PT_T_Felhasznalo_ID")) & ","
                    End If
                    lbl_IratDb.Text = nSorszam & "..."
                    ' Repaints only every 50th document, e.g. at 50, 100 and 150, to keep the form
                    ' responsive without slowing each insert.
                    If nSorszam Mod 50 = 0 Then
                        Application.DoEvents()
                        Refresh()
                    End If
                    ' Inserts the main registry row with the attachment count at 0. nIratId then
                    ' holds the new row's ID, which the recipient rows, the stored file names and
                    ' the later UPDATE all use.
                    pt.SQL.Sql2Execute("INSERT INTO pt_doku_iktatas SET [Iktatás dátuma]='" & pt.SQL.SqlDatum(nIratok.Rows(nDb)("Iktatás dátuma")) & "',[Sorszám]=" & nSorszam & ",[Csatolt dokumentumok száma]=0,[pt_t_felhasznalo_id]=" & IratUserId2MostUserId(nIratok.Rows(nDb)("Iktatást végezte PT_T_Felhasznalo_ID")) & ",[Címzett pt_t_felhasznalo_id]=" & IratUserId2MostUserId(nIratok.Rows(nDb)("Címzett PT_T_Felhasznalo_ID")) & ",[Látta a címzett]=TRUE,[pt_x_irany_id]=" & pt.Sval(nIratok.Rows(nDb)("PT_X_IratIranya_ID")) & ",[pt_t_doku_iktatokonyv_id]=" & nIktatokonyvId & ",[Érkezés-küldés dátuma]='" & pt.SQL.SqlDatum(nIratok.Rows(nDb)("Érkezés dátuma")) & "'," & cHataridosSql & cElintezesDatumaSql & cTevesTetelSql & "[pt_t_ugyfel_id]=" & nIratUgyfelId & ",[Tárgy]='" & pt.SqlT(nIratok.Rows(nDb)("Tárgy") & vbNewLine & vbNewLine & "*Importált adat a ZaldaVik iRAT szoftverből.", -1, 50) & "',[Kulcsszó 1]='" & pt.SqlT(aKulcsszavak(0), -1, 50) & "',[Kulcsszó 2]='" & pt.SqlT(aKulcsszavak(1), -1, 50) & "',[Kulcsszó 3]='" & pt.SqlT(aKulcsszavak(2), -1, 50) & "',[Szöveges feljegyzés]='" & pt.SqlT(nIratok.Rows(nDb)("Megjegyzés")) & "'", False, nIratId)

                    ' Kapták-e másoknak a dok-t:
                    ' Címzett:
                    pt.SQL.Sql2Execute("INSERT INTO pt_doku_iktatas_kaptak SET [pt_doku_iktatas_id]=" & nIratId & ",[pt_t_felhasznalo_id]=" & IratUserId2MostUserId(nIratok.Rows(nDb)("Címzett PT_T_Felhasznalo_ID")) & ",[Látta]=TRUE, [Dátum]=NOW(),[Elintézve vagy átadva]=TRUE,[Címzett]=TRUE", False, , True)
                    ' A címzetten kívül:
                    nIratMasolatotKapnak = MsSql2DataTable("SELECT * FROM PT_Irat_MasolatotKapnak WHERE [PT_Irat_ID]=" & nIratok.Rows(nDb)("ID"))
                    For iXX = 0 To nIratMasolatotKapnak.Rows.Count - 1
                        pt.SQL.Sql2Execute("INSERT INTO pt_doku_iktatas_kaptak SET [pt_doku_iktatas_id]=" & nIratId & ",[pt_t_felhasznalo_id]=" & IratUserId2MostUserId(nIratMasolatotKapnak.Rows(iXX)("PT_T_Felhasznalo_ID")) & ",[Elintézve vagy átadva]=TRUE,[Dátum]=NOW(),[Címzett]=FALSE", False, , True)
                    Next
                    nIratMasolatotKapnak.Dispose()


                    ' Dokumentumfile-ok átvételé:
                    ' Iratfájlok átvétele:
                    Dim nDokumentumfájlok As System.Data.DataTable = MsSql2DataTable("SELECT [ID] FROM PT_Irat_Fajl WHERE PT_Irat_ID=" & nIratok.Rows(nDb)("ID"))
                    For iXX = 0 To nDokumentumfájlok.Rows.Count - 1
                        ' A tartalom kivátele:
                        cFajlNev = Visszatoltes(nDokumentumfájlok.Rows(iXX)("ID"))
                        pt.SaveFile2Database(cFajlNev, , "D_" & Format(nIratId, "00000000") & "_" & Format(iXX + 1, "000"), "pt_fajltarolo")
                    Next
                    ' Sets the real attachment count only after the files are saved. A document
                    ' with no files keeps 0.
                    pt.SQL.Sql2Execute("UPDATE pt_doku_iktatas SET [Csatolt dokumentumok száma]=" & nDokumentumfájlok.Rows.Count & " WHERE [id]=" & nIratId & " LIMIT 1")

                    ProgressBar1.Increment(1)
                Next
            End If
        Next

        ' The reported number is the precomputed progress maximum, not a count kept during the
        ' inserts.
        pt_MsgBox.MsgBox("Kész! Átvett dokumentumok száma: " & ProgressBar1.Maximum, MsgBoxStyle.Information, Text)

        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ' Visszaadja az iRAT szoftver felhasználó azonosítóból a MOST szoftver felhasználó azonosítóját.
    Function IratUserId2MostUserId(nIRAT_USER_ID As Integer) As Integer
        Dim i As Integer

        For i = 0 To UBound(aPT_T_Felhasznalo_iRAT_ID)
            If aPT_T_Felhasznalo_iRAT_ID(i) = nIRAT_USER_ID Then
                Return aPT_T_Felhasznalo_MOST_ID(i)
            End If
        Next
        Return 1
    End Function

    ''' <summary>
    ''' Mirrors the form caption on the first tab and, in development mode only, pre-fills the
    ''' connection and password boxes.
    ''' </summary>
    Private Sub frm_F_ImportIratProgrambol_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabPage1.Text = Text
        If pt.Fejlesztes Then
            txt_Server.Text = "mssql1.dev.example"
            txt_Database.Text = "pt_test"
            txt_SqlUser.Text = "pt"
            txt_Password.Text = "<DEV_SQL_PASSWORD>"
            txt_IratJelszo.Text = "1234"
        End If
    End Sub

    ''' <summary>
    ''' Opens the source connection and fills the book list, which enables the import. Errors jump
    ''' to HIBA only outside development mode; in development they raise normally.
    ''' </summary>
    Private Sub lnk_SqlKapcsolodas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_SqlKapcsolodas.LinkClicked
        Dim nIktatokonyvek As System.Data.DataTable
        Dim i As Integer
        Dim nIratok As System.Data.DataTable

        If Not pt.Fejlesztes Then On Error GoTo HIBA

        ' Each required box is checked in turn, and the first empty one stops the handler with its
        ' error shown.
        If pt.TextBoxUres(txt_Server, ErrorProvider1) Then Exit Sub
        If pt.TextBoxUres(txt_Database, ErrorProvider1) Then Exit Sub
        If pt.TextBoxUres(txt_SqlUser, ErrorProvider1) Then Exit Sub
        If pt.TextBoxUres(txt_Password, ErrorProvider1) Then Exit Sub
        If pt.TextBoxUres(txt_IratJelszo, ErrorProvider1) Then Exit Sub

        Me.UseWaitCursor = True
        Refresh()
        Application.DoEvents()

        ' The connection string carries no database, so the next step switches to the typed one
        ' with USE, doubling any ']' so the name stays inside the brackets.
        bld.DataSource = txt_Server.Text
        bld.Password = txt_Password.Text
        bld.UserID = txt_SqlUser.Text

        con = New SqlConnection(bld.ConnectionString)
        con.Open()

        MsSql2Execute("USE [" & Replace(txt_Database.Text, "]", "]]") & "]")

        ' A Rendszergazda jelszó ellenőrzése:
        nIratok = MsSql2DataTable("SELECT * FROM PT_T_Felhasznalo WHERE [ID]=1 OR [Név]='Rendszergazda'")
        If nIratok.Rows.Count = 1 Then
            If pt.Strim(nIratok.Rows(0)("Jelszó")) <> txt_IratJelszo.Text Then
                Me.UseWaitCursor = False
                pt.SetError(txt_IratJelszo, ErrorProvider1, "A megadott jelszó hibás!")
                Exit Sub
            End If
        Else
            Me.UseWaitCursor = False
            pt_MsgBox.MsgBox("At iRAT szoftver Rendszergazda jelszavának ellenőrzése nem sikerül (rekord hiányzik)!", MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End If
        nIratok.Dispose()

        ' Book names are listed alphabetically. cmd_Rendben later matches them back by exact name
        ' against the same column.
        nIktatokonyvek = MsSql2DataTable("SELECT [Irattcsoport megnevezése] FROM PT_T_Iratcsoportok ORDER BY 1")
        chklst_Iktatokonyvek.Items.Clear()
        For i = 0 To nIktatokonyvek.Rows.Count - 1
            chklst_Iktatokonyvek.Items.Add(pt.Strim(nIktatokonyvek.Rows(i)(0)))
        Next

        Me.UseWaitCursor = False


        Exit Sub
HIBA:
        pt.HibaUz("Adatátvétel közben hiba történt.", Err.GetException)
    End Sub
    ''' <summary>
    ''' Runs a statement on the shared source connection and returns the affected row count, or -1
    ''' after reporting an error.
    ''' </summary>
    Function MsSql2Execute(cSql As Object) As Integer
        On Error GoTo HIBA

        Dim x As New SqlCommand(cSql, con)
        Return x.ExecuteNonQuery()
HIBA:
        pt.HibaUz("SQL futtatás hiba.", Err.GetException)
        Return -1
    End Function
    ''' <summary>
    ''' Fills a DataTable from the source with a 120-second timeout. On failure it reports the SQL
    ''' and the elapsed seconds, then returns Nothing, since reval is never assigned.
    ''' </summary>
    Function MsSql2DataTable(cSql As Object) As DataTable
        Dim reval As DataTable
        Dim nKezd As DateTime = Now()

        On Error GoTo HIBA

        Dim aa As New DataTable
        Dim cmd As New SqlCommand(cSql, con)
        cmd.CommandTimeout = 120
        Dim adaptor As New SqlDataAdapter

        adaptor.SelectCommand = cmd
        adaptor.Fill(aa)
        Return aa
HIBA:
        Dim nVeg As DateTime = Now()
        pt.HibaUz("SQL lekérdezés nem sikerült: " & cSql & vbNewLine & "Futott (mp): " & DateDiff(DateInterval.Second, nKezd, nVeg), Err.GetException, True)
        Return reval
    End Function
    ''' <summary>
    ''' Doubles single quotes for use inside a quoted source literal, e.g. O'Neil becomes O''Neil.
    ''' Returns an empty string if the conversion fails.
    ''' </summary>
    Function MsSqlT(cMit As Object) As String
        On Error GoTo hiba

        Return Replace(cMit, "'", "''")
hiba:
        Return ""
    End Function
    ' A megadott rekord kirakása tempdir alá ZIP-ben:
    Function Visszatoltes(ByVal nPT_Irat_Fajl_ID As Long, Optional ByVal lMaradjonZipben As Boolean = False) As String
        Dim nVisszatoltottZipNev As String
        Dim cTV As String

        On Error GoTo hiba

        Dim aTabla As DataTable = MsSql2DataTable("SELECT * FROM PT_Irat_Fajl WHERE ID=" & nPT_Irat_Fajl_ID)
        If Not aTabla.Rows(0)("Fájl") Is System.DBNull.Value Then
            cTV = Sql2File(nPT_Irat_Fajl_ID)
            ' Drops the trailing ".cmp" that Sql2File added. For example, TEMP\00000042.pdf.cmp
            ' becomes TEMP\00000042.pdf.
            nVisszatoltottZipNev = Mid(cTV, 1, cTV.Length - 4)
            ' 16.09.30.
            ' Módosítom, hogy a fájlból állítsa vissza az imént visszatölt ZIP fájlt, mert így hitelesen azt adja vissza, ami volt:
            If Not lMaradjonZipben Then
                ZipDeCompress(cTV, nVisszatoltottZipNev)
                File.Delete(cTV) ' Kitömörítés után nincs rá szüksége. A ZIP-Telj marad a fájl
            Else
                ' Keeping the archive yields TEMP\00000042.pdf.zip, and any earlier file of that
                ' name is removed first because File.Move fails if the target exists.
                nVisszatoltottZipNev &= ".zip"
                If File.Exists(nVisszatoltottZipNev) Then File.Delete(nVisszatoltottZipNev)
                File.Move(cTV, nVisszatoltottZipNev)
            End If

            Return nVisszatoltottZipNev
        End If
        Exit Function
hiba:
        ' Any error in the extraction ends here with a message box, and the function then returns
        ' Nothing.
        pt_MsgBox.MsgBox("A dokumentumhoz tartozó file visszatöltése nem sikerült. A hiba leíráa:" & vbNewLine & Err.Description, MsgBoxStyle.Critical)
    End Function
    ' Az adatbázis megadott ID sorszámú fájlmezőjének tartalmát kitölti egy megadott fájlba!
    Private Function Sql2File(ByVal nPT_Irat_Fajl_ID As Long) As String
        Dim aTabla As DataTable
        Dim nSor As DataRow
        Dim aArray() As Byte
        Dim nHossz As Long
        Dim cFajlNev As String

        ' A mezőtartalom kibányászása:
        aTabla = MsSql2DataTable("Select * From PT_Irat_Fajl WHERE ID=" & nPT_Irat_Fajl_ID)
        nSor = aTabla.Rows(0)
        aArray = nSor("Fájl")
        ' UBound is the last index, so writing nHossz + 1 bytes covers the whole array. A 10-byte
        ' blob gives UBound 9 and writes 10 bytes.
        nHossz = UBound(aArray)
        cFajlNev = cTmpPath & "\" & Format(nPT_Irat_Fajl_ID, "00000000") & "." & Trim(nSor("Formátum")) & ".cmp"
        If File.Exists(cFajlNev) Then File.Delete(cFajlNev)
        Dim nFki As FileStream = New FileStream(cFajlNev, FileMode.OpenOrCreate, FileAccess.Write)
        nFki.Write(aArray, 0, nHossz + 1)
        nFki.Close()
        nFki = Nothing
        Return cFajlNev
    End Function

    ' True, ha van tartalom:
    Function ZipDeCompress(strFileIn As String, strFileOut As String) As Boolean
        Dim Crc32 As New ICSharpCode.SharpZipLib.Checksum.Crc32()
        Dim iFile As FileStream = File.Create(strFileOut)
        Dim data(iFile.Length - 1) As Byte
        Dim ts As ICSharpCode.SharpZipLib.Zip.ZipInputStream = New ICSharpCode.SharpZipLib.Zip.ZipInputStream(File.OpenRead(strFileIn))

        Try
            Dim theEntry As ICSharpCode.SharpZipLib.Zip.ZipEntry = ts.GetNextEntry()
        Catch
            ts.Close()
            iFile.Close()
            Return BzipDeCompress(strFileIn, strFileOut)
        End Try

        ' Copies in 1 MiB chunks until Read returns 0, calling DoEvents between chunks so the form
        ' keeps repainting during large files.
        Dim byteBuffer(nBufferSize - 1) As Byte
        Dim lByteCount As Single = 0
        Do While (True)
            lByteCount = ts.Read(byteBuffer, 0, nBufferSize)
            If lByteCount = 0 Then
                Exit Do
            End If

            iFile.Write(byteBuffer, 0, lByteCount)
            Application.DoEvents()
        Loop

        iFile.Flush()
        iFile.Close()
        ts.Close()
        Return True
    End Function
    ' ha bzip2 kompresásu fájl:
    Function BzipDeCompress(cFileNameIn As String, cFileNameOut As String) As Boolean
        If Not pt.Fejlesztes Then On Error GoTo HIBA

        Dim lRetval As Boolean = False
        Dim stmIn As FileStream
        Dim stmOut As FileStream
        Dim cNevFoszakasIn As String

        stmIn = File.OpenRead(cFileNameIn)

        cNevFoszakasIn = IO.Path.GetDirectoryName(cFileNameIn) & IO.Path.GetFileNameWithoutExtension(cFileNameIn)

        stmOut = File.Create(cFileNameOut)
        ' The third argument tells SharpZipLib to close both streams when it finishes.
        ICSharpCode.SharpZipLib.BZip2.BZip2.Decompress(stmIn, stmOut, True)
        stmIn.Close()
        Return True
HIBA:
        Return False
    End Function

    ''' <summary>
    ''' Fills the SQL password box with a fixed default value.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_AlapertelmezettSqljelszo.LinkClicked
        txt_Password.Text = "<IRAT_DEFAULT_SQL_PASSWORD>"
    End Sub
End Class
