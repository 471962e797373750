' Manages the program's PostgreSQL connection and runs its SQL through it. Kapcsolodas builds
' PGstring from server, port and password, checks that the server answers through the postgres
' database, then opens PGcon on the target database, offering to create it when missing.
' Sql2Execute and Sql2DataTable are the main entry points: each restarts the idle timer, reopens a
' connection that is not open, passes the text through SqlForm and times the command with
' SqlIdomero. IdleTimerElapsed closes PGcon when the timer runs out, so the next query reopens it.
' Errors go to pt.HibaUz, and the lLehetRossz flag decides whether a failure is tolerated or
' escalated.
Imports System.Net
Imports System.Data.OleDb
Imports System.Web.Script.Serialization

Imports Devart.Data
Imports Devart.Data.PostgreSql
Imports Devart.Common
Imports System.Security
Imports System.Timers

Partial Public Class cls_sql

    Public lockConnection As PgSqlConnection

    ''' <summary>
    ''' Restarted by every Sql2Execute and Sql2DataTable call; when it runs out, IdleTimerElapsed
    ''' closes PGcon.
    ''' </summary>
    Private ReadOnly _idleTimer As Timers.Timer

    Dim fd As frm_X_Dolgozom
    Private oPgSqlDump As PgSqlDump

    ''' <summary>
    ''' Relative path, so it is looked up in the process's current directory; its mere presence
    ''' switches on SQL logging in Kapcsolodas.
    ''' </summary>
    Const cSqlNaplozas_FileNeve = "most_sqlnaplo.txt"

    Dim cBackupRestoreFileNeve As String

    ''' <summary>
    ''' Target database name remembered by Kapcsolodas so UresAdatbazisFeltoltese_csinald can create
    ''' and open it later.
    ''' </summary>
    Private cKapcsolodas_Adatbazis As String

    Private cmb_Sokelemu As ComboBox
    Private aSokelemu As Object
    Public oTrans As PgSqlTransaction
    Private oTransCommand As PgSqlCommand
    ''' <summary>
    ''' Shared connection used by default for queries here; Kapcsolodas and
    ''' UresAdatbazisFeltoltese_csinald replace it with a new object each time they connect.
    ''' </summary>
    Public PGcon As PgSqlConnection
    ''' <summary>
    ''' Kept after connecting so a later reconnect can change only the Database property and reuse
    ''' host, port, SSL and credentials.
    ''' </summary>
    Public PGstring As PgSqlConnectionStringBuilder

    ''' <summary>
    ''' Has the System.Timers elapsed-handler signature; any exception while closing is swallowed so
    ''' the callback never throws.
    ''' </summary>
    Private Sub IdleTimerElapsed(sender As Object, e As ElapsedEventArgs)
        Try
            If Not IsNothing(PGcon) AndAlso PGcon.State = ConnectionState.Open Then
                PGcon.Close()
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Stop then Start restarts the interval from zero, pushing the idle close further away each
    ''' time a query runs.
    ''' </summary>
    Public Sub IdleTimerElapsedReStart()
        _idleTimer.Stop()
        _idleTimer.Start()
    End Sub
    Public Sub IdleTimerElapsedStop()
        _idleTimer.Stop()
    End Sub
    ''' <summary>
    ''' Returns True once the target database opens or the creation dialog has run; on failure the
    ''' message goes back through cHibaSzovege and, unless lSilent, is shown to the user.
    ''' </summary>
    <Obsolete>
    Function Kapcsolodas(cSzerver As String, cPort As String, cAdatbazis As String, cJelszo As String, Optional ByVal lSilent As Boolean = False, Optional ByRef cHibaSzovege As String = "") As Boolean ' True kapcsolódott, false nem sikerült
        cKapcsolodas_Adatbazis = cAdatbazis
        Dim HibaObj As New Exception
        ' The name as given is kept before cSzerver may be replaced by an address, so the progress
        ' text shows the original name.
        cSzerverNevBeallitott = cSzerver

        If pt.IsIpAddress(cSzerver) Then
        Else
            ' When the first check fails and the name has no dot, such as a bare machine name, it
            ' is swapped for its first DNS address so the comparisons below work on addresses.
            If InStr(cSzerver, ".") = 0 Then
                cSzerver = Dns.GetHostByName(cSzerver).AddressList(0).ToString
            End If
        End If

        ' Logging follows the file's existence; answering Yes deletes the file, so later starts
        ' also run without logging.
        lSqlNaplozas_Bekapcsolva = IO.File.Exists(cSqlNaplozas_FileNeve)
        If lSqlNaplozas_Bekapcsolva Then
            If pt_MsgBox.MsgBox("Ezen a számítógépen hibakeresés céllal be van kapcsolva az adatbázis műveletek naplózása. Ez lassíthatja a szoftver futását, ezért érdemes kikapcsolni." & vbCrLf & "Adatbázis műveletek naplózásának kikapcsolása?", vbYesNo + vbQuestion, Nothing) = vbYes Then
                IO.File.Delete(cSqlNaplozas_FileNeve)
                lSqlNaplozas_Bekapcsolva = False
            End If
        End If

        Dim nPg_Port As Integer
        ' Both an empty string and a value that converts to 0 fall back to 5432; for example ""
        ' becomes "5432" and then 5432.
        If cPort = "" Then cPort = "5432"
        nPg_Port = Convert.ToInt32(pt.Sval(cPort))
        If nPg_Port = 0 Then nPg_Port = 5432

        ' The stored setting is rewritten too, so later starts already read 127.0.0.1.
        If cSzerver = "localhost" Then
            cSzerver = "127.0.0.1" ' Ha a regből maradt localhost
            pt.RegWrite("SQL_SERVER", cSzerver)
        End If

        ' True for the loopback names or when LocalIPAddress finds the host among this machine's
        ' addresses; only remote, non-silent connections show the progress form below.
        If cSzerver = "localhost" Or cSzerver = "127.0.0.1" Or LocalIPAddress(cSzerver) Then
            lLocalAdatbazis = True
        Else
            lLocalAdatbazis = False
        End If

        If Not lLocalAdatbazis And Not lSilent Then
            pt.DolgozomForm(pt_dic.x("Kapcsolódás az adatbázishoz...") & " (" & cAdatbazis & "." & cSzerverNevBeallitott & ":" & nPg_Port & ")", False)
        End If

        PGstring = New PgSqlConnectionStringBuilder
        ' The first connection goes to the postgres maintenance database, present by default on
        ' PostgreSQL servers, so an unreachable server is told apart from a missing database.
        PGstring.Database = "postgres"
        PGstring.Host = cSzerver
        PGstring.Port = nPg_Port
        ' SSL is required and IPv4 forced only for the cTmServer host and two fixed remote names;
        ' every other host connects without SSL.
        If cSzerver = pt.cTmServer Or SRight(cSzerver, 15) = ".zaldavik.hu" Or cSzerver = "most2026.obnovik.hu" Then
            PGstring.SslMode = SslMode.Require
            PGstring.ForceIPv4 = True
        Else
            PGstring.SslMode = SslMode.Disable
        End If
        PGstring.Pooling = True

        PGstring.Password = cJelszo

        ' User name and password depend on the host: one remote domain gets a program user with a
        ' password from GetPw, cTmServer gets its user name from GetPw, anything else uses
        ' postgres with the supplied password.
        If SRight(cSzerver, 15) = ".zaldavik.hu" Then
            PGstring.UserId = "pt_most_program"
            PGstring.Password = GetPw(secPgMostPasswordTm)
        Else
            PGstring.UserId = IIf(cSzerver = pt.cTmServer, GetPw(secPgMostUserTm), "postgres")
        End If

        If cSzerver = "203.0.113.10" Then
            PGstring.UserId = "postgres"
            PGstring.Password = "<password>"
        End If

        If pt.Fejlesztes() Then
        End If

        ' Three minutes here is only the default; Sql2Execute sets its own per-command timeout, 60
        ' seconds unless the caller passes another.
        PGstring.DefaultCommandTimeout = 180 ' secundum!
        PGstring.ConnectionTimeout = 15 ' secundum!
        PGstring.ConnectionLifetime = 300
        PGstring.KeepAlive = 60 ' Hogy ne bontson bontson minden 30 mp-ben a vonal
        PGstring.Charset = "UTF8"

        PGcon = New PgSqlConnection(PGstring.ConnectionString)
        Try
            PGcon.Open()
        Catch ex As Exception
            HibaObj = ex
            GoTo LHiba
        End Try
        ' The probe connection is closed and a new one built for the target database, so PGcon
        ' ends up holding the target connection.
        PGcon.Close()
        PGstring.Database = cAdatbazis
        PGcon = New PgSqlConnection(PGstring.ConnectionString)
        Try
            PGcon.Open()
        Catch ex As Exception
            ' Unless UA(cAdatbazis, -1) gives POSTGRES, creation follows; pt_most is created
            ' without asking, other names only after the user agrees.
            If UA(cAdatbazis, -1) <> "POSTGRES" Then
                If cAdatbazis <> "pt_most" Then
                    If pt_MsgBox.MsgBox("A megadott '" & cAdatbazis & "' még nem létezik, üres adatbázis létrehozása?", vbYesNo + vbQuestion, Nothing) = vbNo Then
                        HibaObj = New Exception("A megadott '" & cAdatbazis & "' nem létezik")
                        GoTo LHiba
                    End If
                End If
                ' The work runs through f_Dolgozz3 in the dialog's background worker while a wait
                ' message is shown; the function returns True after the dialog closes.
                Dim f As New frm_X_Dolgozom
                f.lBackGroundWorkerUse = True
                f.Label1.Text = "Adatbázis létrehozása első bejelentkezéshez, kérem várjon..." & vbCrLf & cAdatbazis & " @ " & cSzerver
                AddHandler f.Dolgozz, AddressOf f_Dolgozz3
                f.ShowDialog()
                f.Dispose()
            End If
        End Try
        Return True

' Reached by GoTo from a failed server probe and from a declined creation.
LHiba:
        cHibaSzovege = HibaObj.Message
        If Not lSilent Then
            pt.DolgozomForm("", False)
            pt.HibaUz("Kapcsolódás az adatbázishoz nem sikerült!", HibaObj, False, False, False, "")
        End If
        Return False
    End Function

    ''' <summary>
    ''' Needs Kapcsolodas to have run first, since PGstring and cKapcsolodas_Adatbazis come from it.
    ''' CREATE DATABASE runs while connected to postgres because the new database cannot be opened
    ''' before it exists; the connection is then rebuilt on the new database before
    ''' UresAdatbazisLetrehozasa runs.
    ''' </summary>
    Public Sub UresAdatbazisFeltoltese_csinald()
        PGstring.Database = "postgres"
        PGcon = New PgSqlConnection(PGstring.ConnectionString)

        PGcon.Open()
        ' The name is quoted as an identifier, so mixed case and special characters are kept.
        Sql2Execute("CREATE DATABASE " & PgAzonosito(cKapcsolodas_Adatbazis), False)
        lCreateNewDatabase = True
        PGcon.Close()

        PGstring.Database = cKapcsolodas_Adatbazis
        PGcon = New PgSqlConnection(PGstring.ConnectionString)
        PGcon.Open()
        UresAdatbazisLetrehozasa()
    End Sub

    ''' <summary>
    ''' Wraps the name in double quotes and doubles any embedded quote, as PostgreSQL quoted
    ''' identifiers need: my"db becomes "my""db".
    ''' </summary>
    Private Function PgAzonosito(ByVal cNev As String) As String
        Return """" & cNev.Replace("""", """""") & """"
    End Function

    Public Function CountCharacter(ByVal value As String, ByVal ch As Char) As Integer
        Dim cnt As Integer = 0
        Dim c As Char
        For Each c In value
            If c = ch Then cnt += 1
        Next
        Return cnt
    End Function

    ''' <summary>
    ''' Decides whether a host name refers to this machine by comparing resolved address strings;
    ''' any resolution error jumps to LHiba and gives False.
    ''' </summary>
    Function LocalIPAddress(cSzerver As String) As Boolean
        On Error GoTo LHiba

        If cSzerver = "localhost" Then Return True
        If cSzerver = "127.0.0.1" Then Return True
        ' A string with exactly three dots is taken as a dotted address and reported non-local
        ' without any lookup, e.g. 192.168.1.20.
        If CountCharacter(cSzerver, ".") = 3 Then Return False

        Dim strHostName As String = Dns.GetHostName()

        Dim iphe As IPHostEntry = Dns.GetHostEntry(strHostName)
        Dim arrIP1 As IPAddress() = iphe.AddressList
        Dim iphe2 As IPHostEntry = Dns.GetHostEntry(cSzerver)
        Dim arrIP2 As IPAddress() = iphe2.AddressList

        Dim i As Int32
        Dim j As Int32

        ' Returns on the first address common to both lists; finishing both loops falls into LHiba
        ' and returns False.
        For i = 0 To arrIP1.Length - 1
            For j = 0 To arrIP2.Length - 1
                If arrIP1(i).ToString() = arrIP2(j).ToString() Then
                    Return True
                End If
            Next
        Next
LHiba:
        Return False
    End Function
    ''' <summary>
    ''' Static flag kept per instance: an empty argument reads it, IGEN or NEM in any letter case
    ''' sets it, and any other text leaves it unchanged but still returns it.
    ''' </summary>
    Public Function AdatbazisSzervizFut(Optional ByVal cIgenVagyNem As String = "") As Boolean
        Static lAdatbazisSzerviz As Boolean = False
        If cIgenVagyNem = "" Then
            AdatbazisSzervizFut = lAdatbazisSzerviz
            Exit Function
        End If
        Select Case UCase(cIgenVagyNem)
            Case "IGEN"
                lAdatbazisSzerviz = True
            Case "NEM"
                lAdatbazisSzerviz = False
        End Select

        AdatbazisSzervizFut = lAdatbazisSzerviz
    End Function

    ''' <summary>
    ''' Runs a multi-statement script on PGcon; on error the message is shown and the function
    ''' returns the Boolean default, False.
    ''' </summary>
    Function SqlScript2Execute(cSqlScript As String) As Boolean
        On Error GoTo LHiba
        cSqlScript = SqlForm(cSqlScript)
        Dim sc As New PgSqlScript(cSqlScript, PGcon)
        sc.Execute()

        Return True


LHiba:
        pt.HibaUz("Hiba az SqlScript2Execute függvényben.", Err.GetException, False, True, False, "")
    End Function
    ''' <summary>
    ''' Runs a non-query on PGcon. An INSERT not ending in ";" goes through Sql2DataTable with
    ''' RETURNING so the new key comes back in nLastInsertedId; a trailing ";" skips that. Errors
    ''' are tolerated only with lLehetRossz or in development mode.
    ''' </summary>
    Public Function Sql2Execute(cSQL As String, Optional ByVal lLehetRossz As Boolean = False, Optional ByRef nLastInsertedId As Integer = -1, Optional ByVal lHibauzenetMegjelenjen As Boolean = True, Optional ByVal nCommandTimeOut As Integer = 60, Optional ByRef nAffectedRow As Integer = -1, Optional ByRef cHibauzenetSzovege As String = "", Optional cReturningIdMezoNeve As String = "id") As Integer ' 0=hiba történt, 1=Lefutott, -1=SQL nem volt kapcsolódva az adatbázishoz
        On Error GoTo LHiba

        IdleTimerElapsedReStart()

        ' While the database service form is active its status bar shows the statement; DoEvents
        ' lets it repaint before the command blocks.
        If AdatbazisSzervizFut("") Then
            ref_frm_t_AdatbazisSzerviz.ToolStripStatusLabel1.Text = cSQL & "..."
            ref_frm_t_AdatbazisSzerviz.StatusStrip1.Refresh()
            Application.DoEvents()
        End If

        Dim nSorokSzama As Integer = -1

        If PGcon.State = ConnectionState.Closed Or PGcon.State = ConnectionState.Broken Or Not PGcon.State = ConnectionState.Open Then
            TryOpen(PGcon)
        End If

        ' The text must contain WHERE followed by a space somewhere; otherwise the raised error
        ' takes the fatal path, because lLehetRossz is cleared first. "UPDATE t SET a=1" is
        ' refused.
        If UCase(SLeft(cSQL, 6)) = "UPDATE" Then
            If InStr(UCase(cSQL), "WHERE ") = 0 Then
                lLehetRossz = False
                lHibauzenetMegjelenjen = True
                Err.Raise(1, , "SQL UPDATE parancs nem adható ki WHERE nélkül!")
            End If
        End If

        ' The prefix checks below run on the SqlForm result and are case-sensitive, so lower-case
        ' "insert into" skips the RETURNING path.
        cSQL = SqlForm(cSQL)

        ' Hogy lekérje az id-ot
        If Mid(cSQL, 1, 11) = "INSERT INTO" And SRight(cSQL, 1) <> ";" Then
            ' Example: INSERT INTO t(a) VALUES(1) becomes INSERT INTO t(a) VALUES(1) RETURNING id;
            ' the first cell of the first row is the id, and the call returns 1 when a result set
            ' came back, else -1.
            cSQL = cSQL & " RETURNING " & cReturningIdMezoNeve
            Dim dt As DataTable = Sql2DataTable(cSQL, lLehetRossz)
            If Not IsNothing(dt) AndAlso dt.Columns.Count > 0 Then
                nSorokSzama = 1
                If dt.Rows.Count > 0 Then
                    nLastInsertedId = dt.Rows(0)(0)
                End If
            Else
                nSorokSzama = -1
            End If
            Sql2Execute = nSorokSzama
            Exit Function
        End If

        Dim PGcom As New PgSqlCommand(cSQL, PGcon)

        ' Dropping a function gets a fixed 5 second timeout instead of the caller's value.
        If InStr(cSQL, "DROP FUNCTION ") > 0 Then
            nCommandTimeOut = 5
            If pt.Fejlesztes() Then
            End If
        End If

        PGcom.CommandTimeout = nCommandTimeOut


        Dim idoMero As New SqlIdomero
        nSorokSzama = PGcom.ExecuteNonQuery

        nAffectedRow = nSorokSzama
        idoMero.Vege(PGcom.CommandText)

        ' ExecuteNonQuery gives -1 when no row count applies; that is returned as 0, while
        ' nAffectedRow keeps the raw value.
        If nSorokSzama = -1 Then nSorokSzama = 0

        If Mid(cSQL, 1, 11) = "INSERT INTO" Then nLastInsertedId = nSorokSzama : nSorokSzama = 1

        If nSorokSzama = -1 Then nSorokSzama = 0

        If AdatbazisSzervizFut("") Then
            ref_frm_t_AdatbazisSzerviz.ToolStripStatusLabel1.Text = ""
        End If

        Return nSorokSzama
' HalozatiHiba only reports closed-transport errors, so control goes on to the lLehetRossz
' decision.
LHiba:
        cHibauzenetSzovege = Err.GetException().Message
        If HalozatiHiba(Err.Description) = MsgBoxResult.Retry Then
            Return Sql2Execute(cSQL, lLehetRossz, nLastInsertedId, lHibauzenetMegjelenjen)
        End If
        ' Tolerated errors return the count reached so far, -1 if the command never ran; anything
        ' else is reported and End then terminates the whole application.
        If lLehetRossz Or pt.Fejlesztes() Then
            If lHibauzenetMegjelenjen Then
                pt.HibaUz("SQL.Sql2Execute: " & cSQL, Err.GetException, False, True, False, "")
            End If
            Err.Clear()
            Return nSorokSzama
        End If
        pt.HibaUz("SQL.Sql2Execute: " & cSQL, Err.GetException, True, True, False, "")
        End
    End Function

    ''' <summary>
    ''' Gives the open connection's database name, or an empty string when it is closed or when
    ''' reading it throws, as with PGcon set to Nothing.
    ''' </summary>
    Function DatabaseNeve()
        Try
            If PGcon.State = ConnectionState.Open Then
                Return PGcon.Database
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Shows a network-loss message when the text contains the transport-closed phrase; the result
    ''' is Cancel in every case.
    ''' </summary>
    Private Function HalozatiHiba(ByVal cErrorDesc As String) As MsgBoxResult
        If InStr(cErrorDesc, "Transport channel is closed") > 0 Then ' Ez POSTGRE
            pt.HibaUz("A program használata közben az hálózati kapcsolat megszakadt." & vbCrLf & "Ellenőrizze a hálózati kapcsolatokat és ha lehetséges javítsa ki a hibát." & vbCrLf & cErrorDesc, Nothing, False, False, True, "")
        End If

        Return MsgBoxResult.Cancel
    End Function
    ''' <summary>
    ''' Returns False for every message, so Sql2DataTable's catch always takes the non-network
    ''' branch.
    ''' </summary>
    Private Function EzEgyHalozatiHibaSzovege(ByVal cErrDesc As String) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' True in the designer's license mode or when hosted by the devenv process, so forms open in
    ''' the designer without querying the database.
    ''' </summary>
    Private Function IsDesignMode() As Boolean
        Return System.ComponentModel.LicenseManager.UsageMode = _
                   System.ComponentModel.LicenseUsageMode.Designtime OrElse _
               Process.GetCurrentProcess.ProcessName.Equals( _
                   "devenv", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Fills a DataTable from a query with up to five attempts. pgCon_ezthasznald is ByRef: if the
    ''' given connection cannot be opened it is replaced by PGcon, and the caller sees that change.
    ''' </summary>
    Public Function Sql2DataTable(ByVal cSQL As String, Optional ByVal lLehetRossz As Boolean = False, Optional ByRef pgCon_ezthasznald As PgSqlConnection = Nothing) As DataTable
        ' Ezzel próbálkozik 5 alkalommal
        IdleTimerElapsedReStart()

        If IsDesignMode() Then Return New DataTable

        Dim dt As New DataTable
        Const nVisszapillantasKezd As Integer = 1
        Dim nVisszapillantasAkt = nVisszapillantasKezd
        ' A text that pt.Strim reduces to just LIMIT 99999999 returns an empty table at once.
        If pt.Strim(cSQL, "", False) = "LIMIT 99999999" Then Return dt

        If IsNothing(pgCon_ezthasznald) Then pgCon_ezthasznald = PGcon
        If IsNothing(pgCon_ezthasznald) Then pt.HibaUz("Nincs SQL kapcsolat (pgCon_ezthasznald Nothing)", Nothing, True, True, False, "") : Return dt

        ' Per-instance flag serialising calls: a call arriving while another is filling waits,
        ' polling with pt.Delay(1000), until the flag clears.
        Static lStaticInProgress As Boolean = False
        While lStaticInProgress
            pt.Delay(1000, Nothing)
        End While
        lStaticInProgress = True

        cSQL = SqlForm(cSQL)

        ' Attempts 1 to 5; the counter rises after each pass that did not reach Exit Do, so 6
        ' after the loop means every attempt failed.
        Do While nVisszapillantasAkt <= 5

            Try
                ' Fallback order: reopen the chosen connection, and if it is still not open, open
                ' PGcon and use that instead.
                If Not pgCon_ezthasznald.State = ConnectionState.Open Then
                    TryOpen(pgCon_ezthasznald)
                    If Not pgCon_ezthasznald.State = ConnectionState.Open Then
                        TryOpen(PGcon)
                        pgCon_ezthasznald = PGcon
                    End If
                End If

                If pgCon_ezthasznald.State = ConnectionState.Open Then
                    Dim oCommand As New PgSqlCommand(cSQL, pgCon_ezthasznald)
                    Dim oAdapter As New PgSqlDataAdapter(oCommand)
                    Dim idoMero As New SqlIdomero
                    oAdapter.Fill(dt)
                    idoMero.Vege(oCommand.CommandText)
                    Exit Do ' Sikerült, tehát kész!
                End If

            Catch ex As Exception

                If EzEgyHalozatiHibaSzovege(ex.Message) Then
                    HalozatiHibaPanel(True, 5, nVisszapillantasAkt, ex.Message)
                    pt.Delay(1000, Nothing)
                    TryOpen(pgCon_ezthasznald)
                    HalozatiHibaPanel(False, 0, 0, "")
                Else
                    ' With lLehetRossz the flag is cleared and whatever the table holds, usually
                    ' nothing, is returned at once; otherwise the error is reported and the next
                    ' attempt runs.
                    If lLehetRossz Then
                        lStaticInProgress = False

                        Return dt
                    End If
                    pt.HibaUz("SQL=" & cSQL, ex, True, True, False, "")
                End If
            End Try

            nVisszapillantasAkt = nVisszapillantasAkt + 1
        Loop

        ' Failure is reported only when no rows arrived, e.g. when neither connection ever opened
        ' and no exception occurred.
        If nVisszapillantasAkt > 5 Then
            If dt.Rows.Count = 0 Then
                pt.HibaUz("Sikertelen SQL kapcsolat több próbálkozás után: " & cSQL, Nothing, True, True, False, "")
            End If
        End If


        ' Must be cleared on every exit, or later calls would wait forever in the polling loop
        ' above.
        lStaticInProgress = False
        Sql2DataTable = dt
    End Function
    ''' <summary>
    ''' Variant of Sql2DataTable that returns Nothing when no connection is given or it is not
    ''' already open, and that counts an attempt only when an exception occurs.
    ''' </summary>
    Public Function Sql2DataTable_20250804ig(ByVal cSQL As String, Optional ByVal lLehetRossz As Boolean = False, Optional ByRef pgCon_ezthasznald As PgSqlConnection = Nothing) As DataTable
        If pt.Strim(cSQL, "", False) = "LIMIT 99999999" Then Exit Function

        If IsNothing(pgCon_ezthasznald) Then pgCon_ezthasznald = PGcon
        If IsNothing(pgCon_ezthasznald) Then Exit Function
        If pgCon_ezthasznald.State <> ConnectionState.Open Then Exit Function

        ' Ezzel próbálkozik 5 alkalommal
        Const nVisszapillanas As Integer = 1
        Dim nVisszapillantasAkt = nVisszapillanas

        Static lStaticInProgress As Boolean = False
        While lStaticInProgress
            pt.Delay(1000, Nothing)
        End While


        If Not pgCon_ezthasznald.State = ConnectionState.Open Then TryOpen(pgCon_ezthasznald)
        If pgCon_ezthasznald.State = ConnectionState.Closed Or pgCon_ezthasznald.State = ConnectionState.Broken Or Not pgCon_ezthasznald.State = ConnectionState.Open Then
            TryOpen(PGcon)
        End If


        Dim dt As New DataTable
        cSQL = SqlForm(cSQL)

        Do While nVisszapillantasAkt <= 5

            Try
                Dim oCommand As New PgSqlCommand(cSQL, pgCon_ezthasznald)
                Dim oAdapt As New PgSqlDataAdapter()
                Dim idoMero As New SqlIdomero
                oAdapt.SelectCommand = oCommand
                oAdapt.Fill(dt)
                idoMero.Vege(oCommand.CommandText)

                Exit Do ' Sikerült, tehát kész!

            Catch ex As Exception

                nVisszapillantasAkt = nVisszapillantasAkt + 1

                If EzEgyHalozatiHibaSzovege(ex.Message) Then
                    HalozatiHibaPanel(True, 5, nVisszapillantasAkt, ex.Message)
                    If nVisszapillantasAkt > 5 Then pt.HibaUz("SQL=" & cSQL, ex, True, True, False, "")
                    pt.Delay(1000, Nothing)
                    TryOpen(pgCon_ezthasznald)
                    ' Megint próba:
                    HalozatiHibaPanel(False, 0, 0, "")
                Else
                    ' Tolerated errors return Nothing here rather than an empty table.
                    If lLehetRossz Then Return Nothing
                    pt.HibaUz("SQL=" & cSQL, ex, True, True, False, "")
                End If
            End Try
        Loop

        lStaticInProgress = False
        Return dt
    End Function


    ''' <summary>
    ''' Opens the given connection and reports success; by default a failure stays silent and only
    ''' the False result tells the caller.
    ''' </summary>
    Function TryOpen(ByRef pgCon_ezthasznald As PgSqlConnection, Optional ByVal lSilent As Boolean = True) As Boolean
        Try
            pgCon_ezthasznald.Open()
            Return True
        Catch ex As Exception
            If Not lSilent Then
                pt.HibaUz("Adatbázis kapcsolódás nem sikerült.", Err.GetException(), False, False, False, "")
            End If
            Return False
        End Try
    End Function


End Class
