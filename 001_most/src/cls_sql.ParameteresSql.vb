Imports Devart.Data.PostgreSql

''' <summary>
''' Paraméteres SQL: az utasítás szövegében minden érték helyén ? áll, az értékek sorrendben az
''' aErtekek tömbből kötődnek (Npgsql pozíciós paraméterként), így a szövegbe nem kerül adat.
''' Az értékek .NET típusa adja a PostgreSQL típust: számot számként (Integer, Decimal), dátumot
''' Date-ként, logikait Boolean-ként kell átadni; a Nothing NULL lesz. A függvények a paraméter
''' nélküli párjuk szerint működnek: SqlForm, INSERT után RETURNING, hibakezelés HibaUz-zal.
''' </summary>
Partial Public Class cls_sql

    ''' <summary>A Sql2DataTable paraméteres párja. Hiba esetén lLehetRossz mellett az üres táblát adja.</summary>
    Public Function Sql2DataTableP(ByVal cSQL As String, aErtekek() As Object, Optional ByVal lLehetRossz As Boolean = False) As DataTable
        IdleTimerElapsedReStart()
        If IsDesignMode() Then Return New DataTable
        cSQL = SqlForm(cSQL)
        Try
            Return ParameresTabla(ParameresParancs(cSQL, aErtekek, PGcon))
        Catch ex As Exception
            If lLehetRossz Then Return New DataTable
            pt.HibaUz("SQL=" & cSQL & ErtekekSzovege(aErtekek), ex, True, True, False, "")
            Return New DataTable
        End Try
    End Function

    ''' <summary>
    ''' A Sql2Execute paraméteres párja, ugyanazzal a visszatérési értékkel: INSERT után 1 (az új id
    ''' az nLastInsertedId-ba kerül), egyébként az érintett sorok száma, eltűrt hiba után -1.
    ''' </summary>
    Public Function Sql2ExecuteP(cSQL As String, aErtekek() As Object, Optional ByVal lLehetRossz As Boolean = False, Optional ByRef nLastInsertedId As Integer = -1, Optional ByVal lHibauzenetMegjelenjen As Boolean = True, Optional ByVal nCommandTimeOut As Integer = 60, Optional ByRef nAffectedRow As Integer = -1, Optional ByRef cHibauzenetSzovege As String = "", Optional cReturningIdMezoNeve As String = "id") As Integer
        Dim nSorokSzama As Integer = -1
        Try
            IdleTimerElapsedReStart()
            ' UPDATE WHERE nélkül itt sem adható ki, akkor sem, ha a hívó eltűri a hibát.
            If UCase(SLeft(cSQL, 6)) = "UPDATE" AndAlso InStr(UCase(cSQL), "WHERE ") = 0 Then
                lLehetRossz = False : lHibauzenetMegjelenjen = True
                Throw New InvalidOperationException("SQL UPDATE parancs nem adható ki WHERE nélkül!")
            End If
            cSQL = SqlForm(cSQL)
            If Mid(cSQL, 1, 11) = "INSERT INTO" And SRight(cSQL, 1) <> ";" Then
                cSQL = cSQL & " RETURNING " & cReturningIdMezoNeve
                Dim dt As DataTable = ParameresTabla(ParameresParancs(cSQL, aErtekek, PGcon, nCommandTimeOut))
                If dt.Rows.Count > 0 Then nLastInsertedId = dt.Rows(0)(0)
                Return 1
            End If
            Dim PGcom As PgSqlCommand = ParameresParancs(cSQL, aErtekek, PGcon, nCommandTimeOut)
            Dim idoMero As New SqlIdomero
            nSorokSzama = PGcom.ExecuteNonQuery
            idoMero.Vege(PGcom.CommandText)
            nAffectedRow = nSorokSzama
            If Mid(cSQL, 1, 11) = "INSERT INTO" Then nLastInsertedId = nSorokSzama : Return 1
            Return Math.Max(nSorokSzama, 0)
        Catch ex As Exception
            cHibauzenetSzovege = ex.Message
            If HalozatiHiba(ex.Message) = MsgBoxResult.Retry Then Return Sql2ExecuteP(cSQL, aErtekek, lLehetRossz, nLastInsertedId, lHibauzenetMegjelenjen)
            If lLehetRossz Or pt.Fejlesztes() Then
                If lHibauzenetMegjelenjen Then pt.HibaUz("SQL.Sql2Execute: " & cSQL & ErtekekSzovege(aErtekek), ex, False, True, False, "")
                Return nSorokSzama
            End If
            ' Mint a Sql2Execute-ban: az üzenet után a program kilép.
            pt.HibaUz("SQL.Sql2Execute: " & cSQL & ErtekekSzovege(aErtekek), ex, True, True, False, "")
            End
        End Try
    End Function

    ''' <summary>
    ''' Az Add2Transaction paraméteres párja: a nyitott tranzakcióban futtatja az utasítást; hibánál a
    ''' tranzakciót visszagörgeti és False-t ad.
    ''' </summary>
    Public Function Add2TransactionP(cSqlCommand As String, aErtekek() As Object, Optional ByRef nLastInsertedId As Integer = -1, Optional ByRef nAffected As Integer = -1, Optional lLehetRossz As Boolean = False, Optional ByVal cReturningIdMezoNeve$ = "id") As Boolean
        IdleTimerElapsedReStart()
        Try
            If lTransactionActive = False Then Throw New InvalidOperationException("Nincs nyitott tranzakció ehhez a művelethez:" & cSqlCommand)
            cSqlCommand = SqlForm(cSqlCommand)
            If SLeft(cSqlCommand, 6) = "INSERT" Then cSqlCommand = cSqlCommand & " RETURNING " & cReturningIdMezoNeve
            If UCase(SLeft(cSqlCommand, 6)) = "UPDATE" AndAlso InStr(UCase(cSqlCommand), "WHERE ") <= 0 Then
                Throw New InvalidOperationException("SQL UPDATE parancs nem adható ki WHERE nélkül! (Add2Transaction)")
            End If
            If SLeft(cSqlCommand, 25) = "UPDATE pt_m_bizonylat_fej" Then felhobementes.lFelhobeMentesKellMajd = True
            Dim cmd As PgSqlCommand = ParameresParancs(cSqlCommand, aErtekek, oTransCommand.Connection)
            cmd.Transaction = oTrans
            If SLeft(cSqlCommand, 6) = "INSERT" Then
                Dim dt As DataTable = ParameresTabla(cmd)
                If dt.Rows.Count = 1 Then nLastInsertedId = dt.Rows(0)(0)
            Else
                nAffected = cmd.ExecuteNonQuery
            End If
            Return True
        Catch ex As Exception
            Try
                If Not oTrans Is Nothing Then oTrans.Rollback()
            Catch
            End Try
            lTransactionActive = False
            cTranzakcioneve = ""
            nAffected = -1
            HibaUz("Sikertelen Add2Transaction:" & ControlChars.CrLf & cSqlCommand & ErtekekSzovege(aErtekek), ex, Not lLehetRossz, True, False, "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A Sql2DataTableTranzakcioban paraméteres párja: nyitott tranzakcióban annak kapcsolatán olvas
    ''' (látja a tranzakció még nem véglegesített sorait), különben a Sql2DataTableP-t hívja.
    ''' </summary>
    Public Function Sql2DataTableTranzakciobanP(cSqlCommand As String, aErtekek() As Object) As DataTable
        If lTransactionActive = False Then Return Sql2DataTableP(cSqlCommand, aErtekek)
        Dim cmd As PgSqlCommand = ParameresParancs(SqlForm(cSqlCommand), aErtekek, oTransCommand.Connection)
        cmd.Transaction = oTrans
        Return ParameresTabla(cmd)
    End Function

    ''' <summary>A parancs a ? helyekre sorban kötött értékekkel; a Nothing DBNull-ként, a felsorolás (pl. Biztip) egész számként megy.</summary>
    Private Function ParameresParancs(cSQL As String, aErtekek() As Object, oKapcsolat As PgSqlConnection, Optional nIdokorlat As Integer = -1) As PgSqlCommand
        If oKapcsolat.State <> ConnectionState.Open Then TryOpen(oKapcsolat)
        Dim cmd As New PgSqlCommand(cSQL, oKapcsolat)
        If nIdokorlat >= 0 Then cmd.CommandTimeout = nIdokorlat
        For Each x As Object In If(aErtekek, {})
            If TypeOf x Is [Enum] Then x = Convert.ToInt32(x)
            cmd.Parameters.AddWithValue("", If(x, DBNull.Value))
        Next
        Return cmd
    End Function

    Private Function ParameresTabla(cmd As PgSqlCommand) As DataTable
        Dim dt As New DataTable
        Dim idoMero As New SqlIdomero
        Call New PgSqlDataAdapter(cmd).Fill(dt)
        idoMero.Vege(cmd.CommandText)
        Return dt
    End Function

    ''' <summary>A hibaüzenetbe: a kötött értékek felsorolása.</summary>
    Private Function ErtekekSzovege(aErtekek() As Object) As String
        If aErtekek Is Nothing OrElse aErtekek.Length = 0 Then Return ""
        Return ControlChars.CrLf & "Értékek: " & String.Join(" | ", aErtekek.Select(Function(x) If(x Is Nothing, "NULL", x.ToString())))
    End Function

End Class
