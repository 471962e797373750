' Builds and runs PostgreSQL statements through the Devart provider and binds query results to
' WinForms list controls. SqlInsert and SqlInsertIntoSeAtalakito both produce INSERT text, one
' from name/value pairs and one from bracketed UPDATE ... SET text. BeginTransaction,
' Add2Transaction, Sql2DataTableTranzakcioban, EndTransaction and CancelTransaction share oTrans,
' oTransCommand, lTransactionActive and cTranzakcioneve, so BeginTransaction must run first and a
' commit or rollback must close the transaction. Sql2ComboBox either binds a query result directly
' or, for large results, stores the query in the combo's Tag so that cmb_TextChanged and the
' tmr_Gepeles tick can run a debounced prefix search through cmb_Sokelemu.
Imports System.Text
Imports Devart.Data.PostgreSql
Imports Devart.Data
Imports System.Net.Mail
Imports DocumentFormat.OpenXml.Drawing.Diagrams
Imports System.Security.Cryptography

Partial Public Class cls_sql


    ''' <summary>
    ''' Builds the column list and the value list in two passes over SI, each stopping at the first
    ''' entry with an empty name, and runs the statement through Sql2Execute, which fills
    ''' nLastInsertedID from the "id" column. For example, names a, b, "" with values "x", True give
    ''' INSERT INTO t ([a],[b]) VALUES ('x',TRUE).
    ''' </summary>
    Public Function SqlInsert(cTablaNeve As String, SI() As SqlMezoEsErtek, Optional lLehetRossz As Boolean = False, Optional ByRef nLastInsertedID As Integer = -1, Optional lHibauzenetMegjelenjen As Boolean = True) As Integer
        Dim II, I1 As Integer
        Dim cSql, cTip As String
        cSql = "INSERT INTO " & cTablaNeve & " ("
        I1 = UBound(SI)
        For II = 0 To I1
            If SI(II).SqlMezoNeve <> "" Then
                cSql = cSql & "[" & SI(II).SqlMezoNeve & "],"
            Else
                Exit For
            End If
        Next
        ' Drops the trailing comma left by the loop and closes the column list.
        cSql = Mid(cSql, 1, cSql.Length - 1) & ") "
        cSql = cSql & "VALUES ("
        I1 = UBound(SI)
        For II = 0 To I1
            If SI(II).SqlMezoNeve <> "" Then
                ' The value's runtime type name picks the literal form: strings are quoted after
                ' SqlT, Booleans become TRUE/FALSE, and every other type goes to SqlSzam.
                cTip = SI(II).SqlMezoErteke.GetType().Name.ToString
                Select Case cTip
                    Case "String"
                        cSql = cSql & "'" & SqlT(CStr(SI(II).SqlMezoErteke), -1, -1) & "',"
                    Case "Boolean"
                        cSql = cSql & IIf(CBool(SI(II).SqlMezoErteke), "TRUE", "FALSE") & ","
                    Case Else
                        cSql = cSql & SqlSzam(SI(II).SqlMezoErteke, False) & ","
                End Select
            Else
                Exit For
            End If
        Next
        cSql = Mid(cSql, 1, cSql.Length - 1) & ") "

        Return Sql2Execute(cSql, lLehetRossz, nLastInsertedID, lHibauzenetMegjelenjen, 60, -1, "", "id")
    End Function
    ''' <summary>
    ''' Clears every slot so that SqlInsert's loops stop at index 0 until new pairs are filled in;
    ''' the array is a reference, so the caller's elements are changed.
    ''' </summary>
    Private Sub SqlMezoEsErtek_reset(ByVal SI() As SqlMezoEsErtek)
        Dim i1, i2 As Integer
        i1 = UBound(SI)
        For i2 = 0 To i1
            SI(i2).SqlMezoNeve = ""
            SI(i2).SqlMezoErteke = Nothing
        Next i2
    End Sub

    ''' <summary>
    ''' Rewrites "UPDATE pt_x SET [AA]=1, [BB]='x'" as INSERT INTO pt_x ("AA","BB") VALUES (1,'x');
    ''' input without "SET [" is returned unchanged.
    ''' </summary>
    Private Function SqlInsertIntoSeAtalakito(ByVal cSQL$) As String
        Dim i1, i2 As Integer
        Dim sbAll As New StringBuilder
        Dim aFields() As StringBuilder = Nothing
        Dim aValues() As StringBuilder = Nothing
        Dim sbFields As New StringBuilder
        Dim sbValues As New StringBuilder
        Dim lIrIsMehetEMezobe As Boolean = True

        If InStr(cSQL, "SET [") = 0 Then
            'Not "UPDATE TABLE SET [AA]=1, [BB]="1",[CC]='CCC');
            Return cSQL$
        End If

        sbAll.Clear()
        sbAll.Append("INSERT INTO ")
        ' Copies the table name from the first "pt_" up to the next space, so the name must start
        ' with pt_; i1 is left on that space and later sets where the pair scan starts.
        For i1 = InStr(cSQL, "pt_") - 1 To cSQL.Length
            If cSQL(i1) <> " " Then
                sbAll.Append(cSQL(i1))
            Else
                sbAll.Append(" ")
                Exit For
            End If
        Next i1
        'szóköz-, - és =-re végződő mezőnevek javítása: Pl.: UPDATE TABLE SET autó-minta= 1
        cSQL = Replace$(cSQL, " SET [", " SET,[", , , vbBinaryCompare)
        cSQL = Replace$(cSQL, ", [", ",[")

        cSQL = Replace$(cSQL, "] =", "]=")

        ' Mid$ is 1-based and cSQL(i2) is 0-based, so each step appends the second character of
        ' the pair being tested. A field therefore collects "[AA]" and a value collects "=1,". In
        ' the example the first step already sees ",[", so aFields exists before anything is
        ' appended.
        For i2 = i1 + 5 To cSQL.Length - 1
            If Mid$(cSQL, i2, 2) = ",[" Then
                lIrIsMehetEMezobe = True
                If IsNothing(aFields) Then
                    ReDim aFields(0)
                    ReDim aValues(0)
                Else
                    ReDim Preserve aFields(UBound(aFields) + 1)
                    ReDim Preserve aValues(UBound(aValues) + 1)
                End If
                aFields(UBound(aFields)) = New StringBuilder
                aValues(UBound(aValues)) = New StringBuilder
            End If
            ' From "]=" onward characters go to the value until the next ",[" starts a new field.
            If Mid$(cSQL, i2, 2) = "]=" Then lIrIsMehetEMezobe = False
            If lIrIsMehetEMezobe Then
                aFields(UBound(aFields)).Append(cSQL(i2))
            Else
                aValues(UBound(aValues)).Append(cSQL(i2))
            End If
        Next i2
        sbValues.Clear()
        sbValues.Append("(")
        sbFields.Clear()
        sbFields.Append("(")
        For i2 = 0 To UBound(aFields)
            Dim as2$
            as2 = aValues(i2).ToString
            Dim afi = aFields(i2).ToString
            aFields(i2).Clear()
            ' Strips the leading "[" and trailing "]" from the field text.
            aFields(i2).Append(Mid(afi, 2, afi.Length - 2))
            ' Drops the leading "="; values other than the last also lose their trailing comma, so
            ' "=1," becomes "1" and the last "='x'" becomes "'x'".
            as2 = Mid$(as2, 2, as2.Length - 1)
            If (i2 <> UBound(aFields) And Not IsNothing(aValues)) Then
                as2 = Trim(as2)
                as2 = Mid$(as2, 1, as2.Length - 1)
            End If

            aValues(i2).Clear()
            aValues(i2).Append(as2)

            sbFields.Append(""""c)
            sbFields.Append(aFields(i2).ToString)
            sbFields.Append(""""c)

            sbValues.Append(aValues(i2).ToString)
            If i2 <> UBound(aFields) Then
                sbFields.Append(",")
                sbValues.Append(",")
            End If
        Next i2
        sbFields.Append(") ")
        sbValues.Append(") ")
        ' Reports the mismatch but still returns the assembled statement.
        If UBound(aValues) <> UBound(aFields) Then HibaUz("Hibás SQL utasítás [UBound(aValues) <> UBound(aFields)]: " & ControlChars.CrLf & cSQL, Nothing, True, False, False, "")
        sbAll.Append(sbFields.ToString)
        sbAll.Append("VALUES ")
        sbAll.Append(sbValues.ToString)
        Return sbAll.ToString
    End Function
    ''' <summary>
    ''' Any transaction still marked active is rolled back before the new one starts. PGcon is used
    ''' when no connection is passed; a connection that is not open gets a 2-second wait and, if
    ''' still closed, an open attempt.
    ''' </summary>
    Public Function BeginTransaction(Optional cTranzakcioneve As String = "Adatbázis művelet", Optional TranzakcioElvalasztasSzint As System.Data.IsolationLevel = IsolationLevel.ReadCommitted, Optional pgCon_ezthasznald As PgSqlConnection = Nothing) As Boolean
        ' In development mode no handler is installed, so errors reach the caller instead of the
        ' hiba block.
        If Not Fejlesztes() Then On Error GoTo hiba
        If lTransactionActive Then oTrans.Rollback()

        If IsNothing(pgCon_ezthasznald) Then pgCon_ezthasznald = PGcon
        If pgCon_ezthasznald.State <> ConnectionState.Open Then Delay(1000 * 2, Nothing)
        If pgCon_ezthasznald.State = ConnectionState.Closed Then TryOpen(pgCon_ezthasznald, True)

        ' The command created here carries the transaction, and every later Add2Transaction and
        ' Sql2DataTableTranzakcioban call reuses it.
        oTrans = pgCon_ezthasznald.BeginTransaction(TranzakcioElvalasztasSzint)
        oTransCommand = New PgSqlCommand
        oTransCommand.Connection = pgCon_ezthasznald
        oTransCommand.Transaction = oTrans
        lTransactionActive = True
        Me.cTranzakcioneve = cTranzakcioneve
        Return True
hiba:
        lTransactionActive = False
        Me.cTranzakcioneve = ""
        HibaUz("Sikertelen BeginTransaction: " & cTranzakcioneve, Err.GetException(), True, True, False, "")
        Return False
    End Function

    ''' <summary>
    ''' Without an active transaction the query runs on its own through Sql2DataTable.
    ''' </summary>
    Public Function Sql2DataTableTranzakcioban(cSqlCommand) As DataTable
        If lTransactionActive = False Then Return Sql2DataTable(cSqlCommand, False, Nothing)
        cSqlCommand = SqlForm(cSqlCommand)

        oTransCommand.CommandText = cSqlCommand

        Dim dr As IDataReader
        Dim nHanyszor As Integer = 0
        ' Tries the reader up to four times (nHanyszor 0 to 3) with 2 seconds between tries and
        ' discards its rows. The adapter below then runs the same command again to fill the table,
        ' so if every try failed, Fill's own exception reaches the caller.
        Do Until nHanyszor > 3
            Try
                dr = oTransCommand.ExecuteReader
                dr.Close()
                Exit Do
            Catch ex As Exception
                nHanyszor += 1
                Delay(2000, Nothing)
            End Try
        Loop

        Dim dt As New DataTable
        Dim da As New PgSqlDataAdapter
        da.SelectCommand = oTransCommand
        da.Fill(dt)
        Sql2DataTableTranzakcioban = dt

    End Function

    ''' <summary>
    ''' Runs one statement inside the open transaction. INSERTs get RETURNING plus the given column,
    ''' and the single returned value goes to nLastInsertedId; other statements report their row
    ''' count in nAffected. Any failure, including having no open transaction, rolls the whole
    ''' transaction back, clears the flag and returns False, so later calls fail until
    ''' BeginTransaction runs again.
    ''' </summary>
    Public Function Add2Transaction(cSqlCommand As String, Optional ByRef nLastInsertedId As Integer = -1, Optional ByRef nAffected As Integer = -1, Optional lLehetRossz As Boolean = False, Optional ByVal cReturningIdMezoNeve$ = "id") As Boolean
        IdleTimerElapsedReStart()
        Try
            If lTransactionActive = False Then
                Err.Raise(1, , "Nincs nyitott tranzakció ehhez a művelethez:" & cSqlCommand)
                Return False
            End If
            cSqlCommand = SqlForm(cSqlCommand)
            ' This INSERT test is case-sensitive, while the UPDATE test below upper-cases the text
            ' first.
            If SLeft(cSqlCommand, 6) = "INSERT" Then
                cSqlCommand = cSqlCommand & " RETURNING " & cReturningIdMezoNeve
            End If
            If UCase(SLeft(cSqlCommand, 6)) = "UPDATE" Then
                ' An UPDATE is refused unless "WHERE " appears anywhere in the text.
                If InStr(UCase(cSqlCommand), "WHERE ") <= 0 Then
                    Err.Raise(1, , "SQL UPDATE parancs nem adható ki WHERE nélkül! (Add2Transaction)")
                    Return False
                End If
            End If


            oTransCommand.CommandText = cSqlCommand
            ' Saving a pt_m_bizonylat_fej header sets a flag on felhobementes.
            If SLeft(cSqlCommand, 25) = "UPDATE pt_m_bizonylat_fej" Then felhobementes.lFelhobeMentesKellMajd = True
            If SLeft(cSqlCommand, 6) = "INSERT" Then
                Dim dt As New DataTable
                Dim da As New PgSqlDataAdapter
                da.SelectCommand = oTransCommand
                da.Fill(dt)
                ' The id is taken only when exactly one row comes back; otherwise nLastInsertedId
                ' keeps its incoming value.
                If dt.Rows.Count = 1 Then
                    nLastInsertedId = dt.Rows(0)(0)
                End If
            Else
                nAffected = oTransCommand.ExecuteNonQuery
            End If
            lTransactionActive = True
            Return True
        Catch ex As Exception
            Try
                If Not oTrans Is Nothing Then
                    oTrans.Rollback()
                End If
            Catch
            End Try
            lTransactionActive = False
            cTranzakcioneve = ""
            nAffected = -1
            HibaUz("Sikertelen Add2Transaction:" & ControlChars.CrLf & cSqlCommand, ex, Not lLehetRossz, True, False, "")

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Commits and clears the shared state. Outside development mode, an active flag with no oTrans
    ''' returns True without committing. A failed commit leaves lTransactionActive set, so the next
    ''' BeginTransaction rolls that transaction back first.
    ''' </summary>
    Public Function EndTransaction() As Boolean
        IdleTimerElapsedReStart()
        If lTransactionActive = False Then Return False

        If Not Fejlesztes() Then
            If IsNothing(oTrans) Then
                Return True
            End If
        End If

        Try
            oTrans.Commit()
            lTransactionActive = False
            cTranzakcioneve = ""
            Return True
        Catch ex As Exception
            HibaUz("Sikertelen EndTransaction: " & cTranzakcioneve, ex, True, True, False, "")
            cTranzakcioneve = ""
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rollback errors are swallowed; if Rollback throws, lTransactionActive stays True.
    ''' </summary>
    Public Sub CancelTransaction()
        Try
            oTrans.Rollback()
            lTransactionActive = False
            cTranzakcioneve = ""
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' An unset date means now. Returns "yyyy-MM-dd 00:00:00", or "yyyy-MM-dd 23:59:59" when
    ''' l23ora59perc is set, so one day can serve as both ends of a range. lPontosDatumEsIdoKell
    ''' takes precedence and keeps the real 24-hour time.
    ''' </summary>
    Public Function SqlDatum(Optional ByVal dDatum As Date = Nothing, Optional ByVal l23ora59perc As Boolean = False, Optional lPontosDatumEsIdoKell As Boolean = False) As String
        If dDatum = Nothing Then dDatum = Now()
        Dim cReturn As String
        If lPontosDatumEsIdoKell Then
            cReturn = Replace(Format(dDatum, "yyyy-MM-dd"), " ", "")
            cReturn = cReturn & " "
            cReturn = cReturn & Replace(Format(dDatum, "HH:mm:ss"), " ", "")
            Return cReturn
        End If

        If l23ora59perc = False Then
            cReturn = Replace(Format(dDatum, "yyyy-MM-dd"), " ", "")
            cReturn = cReturn & " "
            cReturn = cReturn & "00:00:00"
        Else
            cReturn = Replace(Format(dDatum, "yyyy-MM-dd"), " ", "")
            cReturn = cReturn & " "
            cReturn = cReturn & "23:59:59"
        End If
        Return cReturn
    End Function
    ''' <summary>
    ''' The first result column is shown and the second, if present, is the value.
    ''' </summary>
    Public Sub Sql2ListBox(ByVal cSql$, ByRef lst As ListBox)
        Dim dt As New DataTable
        dt = pt.SQL.Sql2DataTable(cSql, False, Nothing)
        lst.DataSource = dt
        lst.DisplayMember = dt.Columns(0).ColumnName
        If dt.Columns.Count >= 2 Then lst.ValueMember = dt.Columns(1).ColumnName
    End Sub
    'Gépeléskor több karakternyi változásra indul el a figyelés (tmr_cmb_TextChanged_Tick)
    Private Sub tmr_cmb_TextChanged_Tick(sender As Object, e As EventArgs)
        Dim cmb As ComboBox
        Dim cSelect, cValue, cGyorsKeres_Filtere, cEleresiUT As String
        Dim tblGyorsKereses As DataTable

        tmr_Gepeles.Enabled = False
        ' Static flag that keeps a tick from running while an earlier one is still busy.
        Static lWORKING As Boolean

        If lWORKING = True Then GoTo kilep
        lWORKING = True
        Application.UseWaitCursor = True

        cmb = cmb_Sokelemu

        If cmb.Text = "" Then GoTo kilep
        ' Searching stops once the user has picked an item or the text is empty.
        If cmb.SelectedIndex > -1 Then GoTo kilep

        ' The filter column is the first bracketed name in the stored query: for Tag "SELECT
        ' [Név],[id] FROM t WHERE ..." the text before the first comma minus its last character is
        ' "SELECT [Név", and the part after " [" is "Név".
        cGyorsKeres_Filtere = Mid(cmb.Tag, 1, InStr(cmb.Tag, ",") - 2)
        cGyorsKeres_Filtere = Mid(cGyorsKeres_Filtere, InStr(cGyorsKeres_Filtere, " [") + 2)
        cValue = cmb.Text
        cEleresiUT = "UPPER([" & cGyorsKeres_Filtere & "]) LIKE '" & UCase(SqlT(cmb.Text, -1, -1)) & "%' AND "
        ' The prefix condition is inserted only where the stored query contains "WHERE "; without
        ' it the query runs unfiltered, capped by the LIMIT.
        cSelect = Replace(cmb.Tag, "WHERE ", "WHERE " & cEleresiUT)
        cSelect = cSelect & " LIMIT " & nCmbMaximalisSorokSzama

        tblGyorsKereses = Sql2DataTable(cSelect, False, Nothing)
        cmb.DisplayMember = tblGyorsKereses.Columns(0).ColumnName
        If tblGyorsKereses.Columns.Count >= 2 Then cmb.ValueMember = tblGyorsKereses.Columns(1).ColumnName

        cmb.DataSource = tblGyorsKereses

        ' Re-selects the first item starting with the typed text and puts the caret after it.
        cmb.SelectedIndex = cmb.FindString(cValue)

        cmb.SelectionStart = Len(cValue)
kilep:
        Application.UseWaitCursor = False
        lWORKING = False
    End Sub


    ''' <summary>
    ''' Restarting the timer on each keystroke delays the search until typing pauses, and records
    ''' which combo the tick should serve.
    ''' </summary>
    Public Sub cmb_TextChanged(sender As Object, e As EventArgs)
        tmr_Gepeles.Enabled = False
        tmr_Gepeles.Enabled = True
        cmb_Sokelemu = sender
    End Sub
    Private Sub cmb_DropDown(sender As Object, e As EventArgs)
        Dim cmb As ComboBox
        Dim lWORKING As Boolean = True
    End Sub

    ''' <summary>
    ''' Fills the combo from cSql. Results over nCmbMaximalisSorokSzama rows, unless the table is
    ''' pt_t_ugyfel, are not bound; the query is stored in Tag and the search handlers are wired
    ''' instead. Bound results then get an initial selection from cDefault, from the table's
    ''' Alapértelmezett row, or from the "all" row.
    ''' </summary>
    Public Sub Sql2ComboBox(cSql As String, ByRef cmb As ComboBox, Optional cDefault As String = Nothing, Optional lOsszes As Boolean = False, Optional ByVal cAlapertelmezettMezoneve$ = "", Optional cOsszesSzovege As String = "Összes")
        Dim dt As DataTable = New DataTable

        If cmb.DropDownStyle <> ComboBoxStyle.DropDownList Then
            Try
                cmb.AutoCompleteMode = AutoCompleteMode.Append
                cmb.AutoCompleteSource = AutoCompleteSource.ListItems
            Catch ex As Exception
            End Try
        End If

        ' Sorting is turned off so the SQL order and a leading "all" row are kept.
        If InStr(UCase(cSql), "ORDER BY") > 0 Or lOsszes = True Then cmb.Sorted = False

        ' The "all" row's text starts with a space and its value is 0.
        If lOsszes Then cSql = "SELECT ' " & x(cOsszesSzovege) & "',0 UNION ALL (" & cSql & ")"
        dt = pt.SQL.Sql2DataTable(cSql, False, Nothing)
        If IsNothing(dt) Then Exit Sub
        cmb.DisplayMember = dt.Columns(0).ColumnName
        If dt.Columns.Count >= 2 Then cmb.ValueMember = dt.Columns(1).ColumnName

        If dt.Rows.Count <= nCmbMaximalisSorokSzama Or pt.SQL.TablaNeve(cSql) = "pt_t_ugyfel" Then
            cmb.DataSource = dt
        Else
            cmb.Tag = cSql
            ' Removing each handler before adding it keeps repeated calls from subscribing twice.
            RemoveHandler cmb.TextChanged, AddressOf cmb_TextChanged
            AddHandler cmb.TextChanged, AddressOf cmb_TextChanged

            'Handler a tmr_cmb-hez
            RemoveHandler tmr_Gepeles.Tick, AddressOf tmr_cmb_TextChanged_Tick
            AddHandler tmr_Gepeles.Tick, AddressOf tmr_cmb_TextChanged_Tick

            cmb.PerformLayout()
            Exit Sub
        End If

        ' A single item is selected only when a default is given. An empty or missing default
        ' leaves nothing selected; otherwise the default needs an exact text match, and no match
        ' gives -1.
        If cmb.Items.Count = 1 Then
            If IsNothing(cDefault) = False Then cmb.SelectedIndex = 0
        Else
            If cDefault = "" Then
                cmb.SelectedIndex = -1
            Else
                cmb.SelectedIndex = cmb.FindStringExact(cDefault)
            End If
        End If

        If cAlapertelmezettMezoneve$ <> "" Then
            ' Reads the displayed value of the row marked Alapértelmezett=TRUE in the same table
            ' and selects it, overriding the cDefault choice.
            Dim cs As String = "SELECT [" & cAlapertelmezettMezoneve & "] FROM " & TablaNeve(cSql) & " WHERE [Alapértelmezett]=TRUE LIMIT 1"
            Dim dt2 As DataTable = pt.SQL.Sql2DataTable(cs, False, Nothing)
            If dt2.Rows.Count = 1 Then
                cmb.SelectedIndex = cmb.FindStringExact(Trim(dt2.Rows(0)(0)))
            End If
        Else
            If lOsszes Then cmb.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Returns the word after the first " FROM ": "SELECT a FROM pt_x WHERE b=1" gives "pt_x".
    ''' </summary>
    Public Function TablaNeve(cSql As String) As String
        Dim cReturn As String = ""
        Dim nI As Integer
        nI = InStr(UCase(cSql), " FROM ")
        cReturn = Trim(Mid(cSql, nI + 5))
        nI = InStr(cReturn, " ")
        If nI > 0 Then
            cReturn = Trim(Mid(cReturn, 1, nI))
        End If

        Return cReturn
    End Function

    ''' <summary>
    ''' Builds an index name from the table and fields and drops the index first when asked. It
    ''' creates the index only if pg_class has no relation of that name, returning the Sql2Execute
    ''' result, 0 after a permanent drop, or -1 when the index already exists.
    ''' </summary>
    Public Function CreateIndex(cTableName As String, aFieldName() As String, Optional lUnique As Boolean = False, Optional lIndexVeglegesTorlese As Boolean = False, Optional lUjraindexelesEroltet As Boolean = False, Optional cIndexTipusa$ = "") As Integer
        On Error GoTo hiba
        Dim cSelect As String
        Dim cSqlCreate As String
        Dim cIndexFields As String = ""
        Dim cIndexNeve As String
        Dim II As Integer
        Dim dt As DataTable


        For II = 0 To UBound(aFieldName)
            ' Field entries containing a double quote are used as written; others are wrapped in
            ' brackets.
            If InStr(aFieldName(II), """") > 0 Then
                cIndexFields = cIndexFields & aFieldName(II)
            Else
                cIndexFields = cIndexFields & "[" & aFieldName(II) & "]"
            End If
            If II <> UBound(aFieldName) Then cIndexFields = cIndexFields & ","
        Next

        ' Brackets, commas, dashes, parentheses and quotes are turned into underscores or removed
        ' so that the name can be used unquoted; pg_class is then searched for its lower-case
        ' form.
        cIndexNeve = cTableName & "_" & Eke(cIndexFields, True)
        cIndexNeve = Replace(cIndexNeve, "[", "")
        cIndexNeve = Replace(cIndexNeve, "]", "")
        cIndexNeve = Replace(cIndexNeve, ",", "_")
        cIndexNeve = Replace(cIndexNeve, "-", "_")
        cIndexNeve = Replace(cIndexNeve, "(", "_")
        cIndexNeve = Replace(cIndexNeve, ")", "")
        cIndexNeve = Replace(cIndexNeve, """", "_")

        If (lLetezoIndexTorlese = True) Or (lIndexVeglegesTorlese) Or (lUjraindexelesEroltet) Then
            pt.SQL.Sql2Execute("DROP INDEX IF EXISTS " & cIndexNeve, False, -1, True, 60, -1, "", "id")
            If lIndexVeglegesTorlese Then Return 0
        End If

        cSelect = "select * from pg_class where relname='" & LCase(SqlT(cIndexNeve, -1, -1)) & "'"
        dt = pt.SQL.Sql2DataTable(cSelect, False, Nothing)
        If dt.Rows.Count = 0 Then
            If lIndexVeglegesTorlese = False Then
                cSqlCreate = "CREATE " & IIf(lUnique, "UNIQUE ", "") & "INDEX " & cIndexNeve & " " &
                         "ON " & cTableName & " " &
                         "(" & cIndexFields & " " & cIndexTipusa & ")"
                ' Index creation gets a ten-minute timeout and is run with failure allowed.
                Return Sql2Execute(cSqlCreate, True, -1, True, 60 * 10, -1, "", "id")
            Else
                Return 0
            End If
        End If
        Return -1
hiba:
        If pt.Fejlesztes Then HibaUz("INDEXELÉS NEM SIKERÜLT (FEJLESZTÉS)", Err.GetException, False, True, False, "")
        ' Errors are reported only in development mode, and the function returns whatever value
        ' CreateIndex held, 0 if none was set.
        Return CreateIndex
    End Function
End Class
