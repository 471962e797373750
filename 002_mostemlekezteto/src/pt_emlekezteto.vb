' Support module for a tray program that works with one or more PostgreSQL databases whose
' settings it shares with a companion most.exe. KapcsolodasokFeltoltese builds the aAdatbazisok
' list. It reads most_cegek.txt next to the executable, or falls back to registry settings. It
' then resolves remote-access codes to database names, probes each connection, and keeps only the
' entries that respond. JelszavakIni must run before that, because the connection strings take
' their credentials from the SecureString fields through GetPw. The query helpers open and close
' the connection around each call, turn [brackets] into double-quoted identifiers, and report
' failures as balloon tips through HibaUz.
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports Devart.Data.PostgreSql


Module pt_emlekezteto

    ''' <summary>
    ''' Holds one entry per configured database. After KapcsolodasokFeltoltese it holds only the
    ''' working entries, or Nothing if none work.
    ''' </summary>
    Public aAdatbazisok() As sAdatbazisok

    ''' <summary>
    ''' Its key and IV are reset by des_ini on every DecryptData call.
    ''' </summary>
    Private TripleDes As New TripleDESCryptoServiceProvider

    ''' <summary>
    ''' These stay empty until JelszavakIni fills them and makes them read-only.
    ''' </summary>
    Public secPgMostPasswordLocal As New System.Security.SecureString
    Public secPgMostPasswordTm As New System.Security.SecureString
    Public secPgMostUser As New System.Security.SecureString

    Public oDefFormSize As New Drawing.Size(447, 348)

    Public cKovetkezoFeladat_CegNeve As String = ""
    Public nKovetkezoFeladat_pt_emlekezteto_id As Integer = 0
    Public dKovetkezofeladat_Idopont As Date = Nothing

    ''' <summary>
    ''' cFelhoKod being non-blank marks a remote entry whose server and database are replaced during
    ''' loading. cCeg is read from the database, not from the text file. lMukodoBejegyzes decides
    ''' whether the entry survives the final filter.
    ''' </summary>
    Public Structure sAdatbazisok

        Dim cCeg As String
        Dim cServer As String
        Dim cDatabase As String
        Dim cUser As String
        Dim cPassword As System.Security.SecureString
        Dim PGcon As PgSqlConnection
        Dim PGstring As PgSqlConnectionStringBuilder
        Dim lLocalAdatbazis As Boolean
        Dim cFelhoKod As String
        Dim nPt_t_felhasznalok_id As Integer
        Dim lMukodoBejegyzes As Boolean

    End Structure

    ''' <summary>
    ''' The list order matches aAdatbazisok indexes, so Ceg2Index can map a selected name back to
    ''' its entry. When exactly one entry exists it is preselected.
    ''' </summary>
    Public Sub Adatbazisok2CmbCeg(ByRef cmb_Ceg As ComboBox)
        cmb_Ceg.Items.Clear()
        If IsNothing(aAdatbazisok) Then Exit Sub
        For i = 0 To UBound(aAdatbazisok)
            cmb_Ceg.Items.Add(aAdatbazisok(i).cCeg)
        Next
        If cmb_Ceg.Items.Count = 1 Then cmb_Ceg.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' SHA1 gives 20 bytes, and ReDim Preserve fits them to the requested length. For a 24-byte
    ''' TripleDES key the last 4 bytes are zero padding. For an 8-byte block-size IV the hash is cut
    ''' to its first 8 bytes.
    ''' </summary>
    Private Function TruncateHash(key As String, length As Integer) As Byte()
        Dim sha1 As New System.Security.Cryptography.SHA1CryptoServiceProvider
        ' Hash the key.
        Dim keyBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(key)
        Dim hash() As Byte = sha1.ComputeHash(keyBytes)

        ' Truncate or pad the hash.
        ReDim Preserve hash(length - 1)
        Return hash
    End Function

    Sub des_ini()
        ' KeySize and BlockSize are in bits, so integer division by 8 gives byte counts.
        TripleDes.Key = TruncateHash("DES_KEY_PLACEHOLDER", TripleDes.KeySize \ 8)
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub

    ''' <summary>
    ''' Decodes Base64 and decrypts through a CryptoStream writing into memory. FlushFinalBlock
    ''' processes the last block and strips padding, and only then does the stream hold the full
    ''' plaintext. The bytes are read as UTF-16 to match how TruncateHash encodes text. Invalid
    ''' Base64 raises FormatException here.
    ''' </summary>
    Function DecryptData(ByVal encryptedtext As String) As String
        des_ini()
        ' convert the base64 text to bytes
        Dim encryptedDataBytes() As Byte = Convert.FromBase64String(encryptedtext)

        ' decrypt the bytes
        Dim msEncrypt As MemoryStream = New MemoryStream()
        Dim csEncrypt As CryptoStream = New CryptoStream(msEncrypt, TripleDes.CreateDecryptor(), CryptoStreamMode.Write)
        csEncrypt.Write(encryptedDataBytes, 0, encryptedDataBytes.Length)
        csEncrypt.FlushFinalBlock()

        Return System.Text.Encoding.Unicode.GetString(msEncrypt.ToArray)

    End Function

    Function ProductTitle() As String
        Return Application.ProductName & " " & Left(Application.ProductVersion, 3)
    End Function

    Function KapcsolodasokFeltoltese() As Boolean
        ' The list is built once per process; later calls reuse it.
        If Not IsNothing(aAdatbazisok) Then Return True
        TobbCegKezelese_FelolvasasTxtbol()
        If IsNothing(aAdatbazisok) Then
            ReDim aAdatbazisok(0)
            ' A registry value of 0 selects a direct server and database. Anything else means an
            ' encrypted remote-access code is stored instead.
            If Sval(RegRead("SQL_CALNETO", 0)) = 0 Then
                aAdatbazisok(0).cDatabase = RegRead("SQL_DATABASE", "pt_most")
                aAdatbazisok(0).cServer = RegRead("SQL_SERVER", "127.0.0.1")
            Else
                aAdatbazisok(0).cFelhoKod = DecryptData(RegRead("SQL_TAVOLIELERESKOD", ""))
            End If
            aAdatbazisok(0).lMukodoBejegyzes = True
        End If
        For i = 0 To UBound(aAdatbazisok)
            ' For remote entries the host is fixed and the database name is looked up on that host
            ' by the code.
            If Trim(aAdatbazisok(i).cFelhoKod) <> "" Then
                aAdatbazisok(i).cServer = "db.remote.example"
                aAdatbazisok(i).cDatabase = TaveleresKod2AdatbazisNeve(aAdatbazisok(i).cFelhoKod)
            End If
            ' Local detection accepts the loopback names or any host that resolves to one of this
            ' machine's own addresses.
            If aAdatbazisok(i).cServer = "localhost" Or aAdatbazisok(i).cServer = "127.0.0.1" Or LocalIPAddress(aAdatbazisok(i).cServer) Then aAdatbazisok(i).lLocalAdatbazis = True Else aAdatbazisok(i).lLocalAdatbazis = False
            aAdatbazisok(i).PGstring = New PgSqlConnectionStringBuilder
            aAdatbazisok(i).PGcon = New PgSqlConnection
            aAdatbazisok(i).cCeg = ""
            aAdatbazisok(i).PGstring.Database = aAdatbazisok(i).cDatabase
            aAdatbazisok(i).PGstring.Host = aAdatbazisok(i).cServer
            aAdatbazisok(i).PGstring.Port = 5432
            ' Only the remote host gets SSL and the remote credentials; every other host uses the
            ' local password with user postgres.
            If aAdatbazisok(i).cServer = "db.remote.example" Then aAdatbazisok(i).PGstring.SslMode = SslMode.Require
            aAdatbazisok(i).PGstring.ForceIPv4 = True
            aAdatbazisok(i).PGstring.ConnectionTimeout = 3000
            aAdatbazisok(i).PGstring.DefaultCommandTimeout = 3000
            aAdatbazisok(i).PGstring.Password = IIf(aAdatbazisok(i).cServer = "db.remote.example", GetPw(secPgMostPasswordTm), GetPw(secPgMostPasswordLocal))
            aAdatbazisok(i).PGstring.UserId = IIf(aAdatbazisok(i).cServer = "db.remote.example", GetPw(secPgMostUser), "postgres")
            ' This overrides the 3000 set above, so the connection string carries a timeout of 5.
            aAdatbazisok(i).PGstring.ConnectionTimeout = 5
            aAdatbazisok(i).PGstring.Charset = "UTF8"
            aAdatbazisok(i).PGcon.ConnectionString = aAdatbazisok(i).PGstring.ConnectionString
            aAdatbazisok(i).lMukodoBejegyzes = True
            Try
                ' The probe passes lLehetRossz True and lHibauzenetMegjelenjen False, so a missing
                ' table or unreachable server returns -1 silently and only disables the entry.
                If Sql2Execute("SELECT * FROM pt_emlekezteto LIMIT 1", aAdatbazisok(i).PGcon, True, False) = -1 Then
                    aAdatbazisok(i).lMukodoBejegyzes = False
                End If
            Catch ex As Exception
                aAdatbazisok(i).lMukodoBejegyzes = False
            End Try
            Try
                aAdatbazisok(i).PGcon.Open()
                ' The newest row by id supplies the company name. An empty table makes Rows(0)
                ' throw, which is caught and disables the entry.
                Dim t = Sql2DataTable("SELECT [Név] FROM pt_t_cegadatok ORDER BY [id] DESC", aAdatbazisok(i).PGcon)
                aAdatbazisok(i).cCeg = t.Rows(0)("Név")

                aAdatbazisok(i).PGcon.Close()
            Catch ex As Exception
                aAdatbazisok(i).lMukodoBejegyzes = False
            End Try

            ' The setting key combines the computer name, host and database, so each machine keeps
            ' its own switch per database.
            Dim cFeltelkerd As String = "Emlekezteto_bekapcsolva_" & Environ("COMPUTERNAME") & "_" & aAdatbazisok(i).PGcon.Host & "_" & aAdatbazisok(i).PGcon.Database
            Dim cFeltelerteke = RegRead(cFeltelkerd, "")
            ' "NEM" disables the entry for this load only, because the value is cleared
            ' immediately. Any other value is parsed as a user id, with blank giving 0.
            If cFeltelerteke = "NEM" Then
                RegWrite(cFeltelkerd, "")
                aAdatbazisok(i).lMukodoBejegyzes = False
            End If
            aAdatbazisok(i).nPt_t_felhasznalok_id = Sval(cFeltelerteke)
        Next
        ' Copies only the working entries into a new array. Three entries with the middle one
        ' failing leave a two-element list.
        Dim aAdatb_FelhasznalokNelkul() As sAdatbazisok = Nothing
        For i = 0 To UBound(aAdatbazisok)
            If aAdatbazisok(i).lMukodoBejegyzes Then
                If IsNothing(aAdatb_FelhasznalokNelkul) Then
                    ReDim aAdatb_FelhasznalokNelkul(0)
                Else
                    ReDim Preserve aAdatb_FelhasznalokNelkul(UBound(aAdatb_FelhasznalokNelkul) + 1)
                End If
                aAdatb_FelhasznalokNelkul(UBound(aAdatb_FelhasznalokNelkul)) = aAdatbazisok(i)
            End If
        Next
        aAdatbazisok = aAdatb_FelhasznalokNelkul
        Return Not IsNothing(aAdatbazisok)
    End Function

    ''' <summary>
    ''' An omitted date arrives as Nothing, the zero Date, and is replaced by the current time. The
    ''' result has the form yyyy-MM-dd HH:mm:ss. The replacements turn any spaces or dots the format
    ''' yields into a dash-separated date.
    ''' </summary>
    Public Function SqlDatum(Optional ByVal dDatum As Date = Nothing) As String
        If dDatum = Nothing Then dDatum = Now()
        Return Replace(Replace(Format(dDatum, "yyyy-MM-dd"), " ", ""), ".", "-") & " " & Format(dDatum, "HH:mm:ss")
    End Function

    ''' <summary>
    ''' Trims and doubles single quotes so the text can sit inside a SQL literal, for example " it's
    ''' " becomes "it''s". DBNull yields an empty string.
    ''' </summary>
    Public Function SqlT(ByVal cMit)
        If IsDBNull(cMit) Then
            SqlT = ""
        Else
            SqlT = Replace(Trim(cMit), "'", "''")
        End If
    End Function

    ''' <summary>
    ''' Returns the first entry with a matching company name, or -1 when none matches.
    ''' </summary>
    Public Function Ceg2Index(ByVal cCeg As String) As Integer
        For i = 0 To UBound(aAdatbazisok)
            If aAdatbazisok(i).cCeg = cCeg Then
                Ceg2Index = i
                Exit Function
            End If
        Next
        Ceg2Index = -1
    End Function

    ''' <summary>
    ''' Compares every address of this machine with every address the server name resolves to. Any
    ''' error, such as a failed DNS lookup, jumps to hiba and returns the default False.
    ''' </summary>
    Public Function LocalIPAddress(ByVal cSzerver As String) As Boolean
        On Error GoTo hiba
        If cSzerver = "localhost" Then Return True

        Dim ThisAddressMe() As IPAddress = Dns.GetHostEntry(Dns.GetHostName).AddressList
        Dim ThisAddress() As IPAddress = Dns.GetHostEntry(cSzerver).AddressList
        Dim thisaddrme As Integer
        Dim thisaddr As Integer
        For thisaddrme = 0 To ThisAddressMe.Length - 1
            For thisaddr = 0 To ThisAddress.Length - 1
                If ThisAddressMe(thisaddrme).ToString() = ThisAddress(thisaddr).ToString() Then Return True
            Next
        Next
        Return False
hiba:
        If Fejlesztes() Then HibaUz("FEJLESZTÉS: nem sikerült megállapítani az IP címet: " & cSzerver, Err.GetException())
        Exit Function
    End Function

    ''' <summary>
    ''' GetSetting stores values under the VB program-settings key "most", in a section named after
    ''' the path of most.exe in this directory. "_emlekezteto" is removed from that path, so
    ''' "...\most_emlekezteto\most.exe" becomes "...\most\most.exe" and both programs read the same
    ''' settings.
    ''' </summary>
    Public Function RegRead(ByVal cKey As String, ByVal cDefault As String) As String
        Dim cEXE As String = Path.GetDirectoryName(Application.ExecutablePath) & "\most.exe"
        cEXE = Replace(cEXE, "_emlekezteto", "")
        Return GetSetting("most", cEXE, cKey, cDefault)
    End Function

    ''' <summary>
    ''' Uses the same section rule as RegRead so written values are seen by it.
    ''' </summary>
    Public Sub RegWrite(ByVal cKey As String, ByVal cValue As String)
        Dim cEXE As String = Path.GetDirectoryName(Application.ExecutablePath) & "\most.exe"
        cEXE = Replace(cEXE, "_emlekezteto", "")
        SaveSetting("most", cEXE, cKey, cValue)
    End Sub

    ''' <summary>
    ''' The local password comes from the environment variable, otherwise from the app config.
    ''' Appending "" turns a missing value into an empty string. Each SecureString is made
    ''' read-only, so calling this a second time throws on AppendChar.
    ''' </summary>
    Public Sub JelszavakIni()
        For Each ch As Char In If(Environment.GetEnvironmentVariable("MOST_POSTGRESQLLOCALHOST_PASSWORD"), System.Configuration.ConfigurationManager.AppSettings("PostgreSqlLocalhost.Password")) & ""
            secPgMostPasswordLocal.AppendChar(ch)
        Next
        secPgMostPasswordLocal.MakeReadOnly()

        For Each ch As Char In "REMOTE_DB_PASSWORD"
            secPgMostPasswordTm.AppendChar(ch)
        Next
        secPgMostPasswordTm.MakeReadOnly()

        For Each ch As Char In "REMOTE_DB_USER"
            secPgMostUser.AppendChar(ch)
        Next
        secPgMostUser.MakeReadOnly()
    End Sub

    ''' <summary>
    ''' The secret is copied into an unmanaged BSTR, read into a managed string, and the BSTR is
    ''' zeroed and freed in Finally even if the copy fails.
    ''' </summary>
    Public Function GetPw(ByVal sec As System.Security.SecureString) As String
        Dim pBstr As IntPtr = Runtime.InteropServices.Marshal.SecureStringToBSTR(sec)
        Try
            Return Runtime.InteropServices.Marshal.PtrToStringBSTR(pBstr)
        Finally
            Runtime.InteropServices.Marshal.ZeroFreeBSTR(pBstr)
        End Try
        ' Bevett szokás, hogy kódolni kell a memóriában is 
        ' a stringet. Ha ezt használod, akkor azt a 
        ' "szokást" is meg kell szegni.
    End Function

    ''' <summary>
    ''' Returns the number of affected rows, 0 for statements that report none, and -1 after any
    ''' error. An UPDATE whose text lacks "WHERE " shows a message and ends the whole application
    ''' before anything runs.
    ''' </summary>
    Function Sql2Execute(ByVal cSQL As String, ByRef oPGCon As PgSqlConnection, Optional ByVal lLehetRossz As Boolean = False, Optional ByVal lHibauzenetMegjelenjen As Boolean = True) As Integer
        On Error GoTo hiba

        Sql2Execute = -1
        If UCase(Left(cSQL, 6)) = "UPDATE" Then
            If InStr(UCase(cSQL), "WHERE ") <= 0 Then
                lLehetRossz = False
                lHibauzenetMegjelenjen = True
                MsgBox("SQL UPDATE parancs nem adható ki WHERE nélkül!", MsgBoxStyle.Critical)
                End
            End If
        End If

        ' Square brackets become double quotes, so [Név] reaches PostgreSQL as a quoted,
        ' case-sensitive identifier.
        cSQL = Replace(cSQL, "[", Chr(34))
        cSQL = Replace(cSQL, "]", Chr(34))

        oPGCon.Open()
        Dim oCmd As New PgSqlCommand(cSQL, oPGCon)
        Sql2Execute = oCmd.ExecuteNonQuery()
        ' ExecuteNonQuery gives -1 for statements without a row count. Mapping it to 0 keeps -1
        ' reserved for the error path.
        If Sql2Execute = -1 Then Sql2Execute = 0
        If Sql2Execute = -1 Then Sql2Execute = 0

        oPGCon.Close()

        Exit Function
hiba:
        ' Closes the connection first so the next call's Open does not fail on an already open
        ' connection.
        If oPGCon.State = ConnectionState.Open Then oPGCon.Close()
        If Fejlesztes() Then HibaUz("FEJLESZTÉS", Err.GetException())
        ' With lLehetRossz the message is optional. Otherwise the error is always shown, and the
        ' function still returns -1.
        If lLehetRossz Then
            If lHibauzenetMegjelenjen Then HibaUz("Adatművelet:", Err.GetException())
            Exit Function
        End If
        HibaUz("Adatművelet:", Err.GetException())
        Exit Function
    End Function

    ''' <summary>
    ''' The check runs once per process and its outcome is cached as "I" or "N" in the static
    ''' variable. It is true only for specific user and computer names.
    ''' </summary>
    Public Function Fejlesztes() As Boolean
        Static cMirol As String = ""
        If cMirol = "" Then

            If Environ("USERNAME") = "Janos" And Environ("COMPUTERNAME") = "DEVPC01" And IO.Directory.Exists("C:\TEMP") Or _
            Environ("COMPUTERNAME") = "WINXP" And Environ("USERNAME") = "Minta Janos" Then
                cMirol = "I"
                Fejlesztes = True
            Else
                cMirol = "N"
                Fejlesztes = False
            End If
        Else
            Fejlesztes = IIf(cMirol = "N", False, True)
        End If

    End Function

    ''' <summary>
    ''' Opens the connection itself, so the caller must pass it closed. On error it shows a balloon
    ''' and returns Nothing, which callers must expect.
    ''' </summary>
    Public Function Sql2DataTable(ByVal cSQL As String, ByRef oPGcon As PgSqlConnection) As DataTable
        On Error GoTo Hiba
        Dim dTable As New DataTable

        cSQL = Replace(cSQL, "[", Chr(34))
        cSQL = Replace(cSQL, "]", Chr(34))

        oPGcon.Open()
        Dim Cmd = New PgSqlCommand(cSQL, oPGcon)
        Dim da As New PgSqlDataAdapter() With {.SelectCommand = Cmd}
        da.Fill(dTable)
        oPGcon.Close()
        Return dTable
Hiba:
        If oPGcon.State = ConnectionState.Open Then oPGcon.Close()
        HibaUz("Adatlekérés:", Err.GetException())
        Exit Function
    End Function

    Public Sub HibaUz(ByVal cSzoveg As String, ByVal ex As Exception)
        ' The balloon goes to the notify icon on frm_LoadEmlekezteto and is requested for 1000 ms.
        frm_LoadEmlekezteto.NotifyIcon1.ShowBalloonTip(1000, Application.ProductName & " - hiba", Trim(cSzoveg) & " " & Trim(ex.Message), ToolTipIcon.Error)
    End Sub

    ''' <summary>
    ''' Converts loosely to a number. Nothing, DBNull and DataRowView give 0, and a comma becomes a
    ''' decimal point, so "1,5" gives 1.5. Val reads only the leading numeric part, and any error
    ''' returns 0.
    ''' </summary>
    Public Function Sval(Optional ByVal xMit = Nothing) As Single
        'Get string value ..
        On Error GoTo hiba
        If IsNothing(xMit) Then
            xMit = "0"
        End If
        If xMit Is DBNull.Value Then
            Return 0
        End If
        If xMit Is Nothing Then
            Return 0
        End If
        If xMit.GetType.Name = "DataRowView" Then
            Return 0
        End If
        xMit = Replace(xMit, ",", ".")
        Return Val(xMit)

hiba:
    End Function

    ''' <summary>
    ''' Temporary record for one parsed line of most_cegek.txt.
    ''' </summary>
    Public Structure sTobbCeg_CsakTytbolFeltolteskor
        Dim cCegNeve As String
        Dim cSzerverNeve As String
        Dim cAdatbazisNeve As String
        Dim cFelhokod As String
    End Structure
    Public Sub TobbCegKezelese_FelolvasasTxtbol()
        Dim a() As sTobbCeg_CsakTytbolFeltolteskor = Nothing
        Dim p As Integer
        Dim i As Integer
        Dim r As sTobbCeg_CsakTytbolFeltolteskor
        Dim const_file As String
        Dim lFileExist As Boolean
        Dim cSor As String
        Dim nSorszam As Integer

        const_file = Application.StartupPath & "\most_cegek.txt"
        lFileExist = File.Exists(const_file)

        nSorszam = 0

        If lFileExist Then
            Dim file As System.IO.StreamReader
            file = New System.IO.StreamReader(const_file)

            Do
                ' Trim turns the Nothing returned at end of stream into an empty string, so an
                ' empty file produces no record.
                cSor = Trim(file.ReadLine)
                If cSor <> "" And Left(cSor, 1) <> "#" Then
                    With r
                        .cCegNeve = ""
                        .cAdatbazisNeve = ""
                        .cFelhokod = ""
                        .cSzerverNeve = ""
                    End With
                    p = 1
                    For i = 0 To cSor.Length - 1
                        If cSor(i) <> "," Then
                            Select Case p
                                Case 1
                                    r.cCegNeve &= cSor(i)
                                Case 2
                                    r.cSzerverNeve &= cSor(i)
                                Case 3
                                    r.cAdatbazisNeve &= cSor(i)
                            End Select
                        Else
                            p += 1
                        End If
                    Next
                    If IsNothing(a) Then
                        ReDim a(0)
                    Else
                        ReDim Preserve a(UBound(a) + 1)
                    End If
                    a(UBound(a)) = r
                    nSorszam += 1
                End If
            Loop While Not file.EndOfStream

            file.Close()

            If nSorszam = 0 Then Exit Sub
            For i = 0 To UBound(a)
                a(i).cAdatbazisNeve = Trim(a(i).cAdatbazisNeve)
                a(i).cCegNeve = Trim(a(i).cCegNeve)
                a(i).cFelhokod = Trim(a(i).cFelhokod)
                a(i).cSzerverNeve = Trim(a(i).cSzerverNeve)
                If a(i).cAdatbazisNeve = "" Then a(i).cFelhokod = a(i).cSzerverNeve
            Next

            ' Only server, database and remote code are carried over. The company name column is
            ' dropped and later replaced by the name read from the database.
            ReDim aAdatbazisok(UBound(a))
            For i = 0 To UBound(a)
                aAdatbazisok(i).cDatabase = a(i).cAdatbazisNeve
                aAdatbazisok(i).cServer = a(i).cSzerverNeve
                aAdatbazisok(i).cFelhoKod = a(i).cFelhokod
            Next
        End If


    End Sub

    ''' <summary>
    ''' Same bracket-to-quote conversion as the query helpers, for commands built directly.
    ''' </summary>
    Public Function SqlForm(ByVal cSQL) As String
        SqlForm = Replace(Replace(cSQL, "[", Chr(34)), "]", Chr(34))
    End Function

    ''' <summary>
    ''' Looks the code up in a fixed login database on the remote host through a bound parameter, so
    ''' the code needs no quoting. If no row matches, Rows(0) throws, and the failure path shows a
    ''' balloon and returns an empty string.
    ''' </summary>
    Public Function TaveleresKod2AdatbazisNeve(ByVal cKod As String)
        Dim strPGCon2 As New PgSqlConnectionStringBuilder
        Dim sAdatbazisNeve As String = ""
        strPGCon2.Host = "db.remote.example"
        strPGCon2.SslMode = SslMode.Require
        strPGCon2.ForceIPv4 = True
        strPGCon2.Password = GetPw(secPgMostPasswordTm)
        strPGCon2.UserId = GetPw(secPgMostUser)
        strPGCon2.Port = 5432
        strPGCon2.Database = "_pt_most_bejelentkezes"
        strPGCon2.Charset = "UTF8"
        Dim PgSQLConn2 As New PgSqlConnection(strPGCon2.ConnectionString)
        Dim oHiba As Exception
        Try
            PgSQLConn2.Open()

            Dim dStrukturatabla As New DataTable
            Dim da As New PgSqlDataAdapter
            Dim Cmd2 As New PgSqlCommand
            Cmd2.Connection = PgSQLConn2

            Cmd2 = New Devart.Data.PostgreSql.PgSqlCommand
            Cmd2.Connection = PgSQLConn2
            Cmd2.CommandText = SqlForm("SELECT * FROM pt_kod_es_adatbazis WHERE [Távoli elérés kód]=:kod")
            Cmd2.Parameters.AddWithValue("kod", Trim(cKod))
            da.SelectCommand = Cmd2
            dStrukturatabla = New DataTable
            da.Fill(dStrukturatabla)
            ' The name is trimmed because it is used directly as the database of the connection
            ' string.
            sAdatbazisNeve = Trim(dStrukturatabla.Rows(0)("Adatbázis neve"))
            PgSQLConn2.Close()
        Catch ex As Exception
            If PgSQLConn2.State = ConnectionState.Open Then PgSQLConn2.Close()
            oHiba = ex
            GoTo hiba
        End Try

        Return sAdatbazisNeve
hiba:
        HibaUz("Nem sikerült a szerver elérése.", oHiba)
        Return ""
    End Function

End Module
