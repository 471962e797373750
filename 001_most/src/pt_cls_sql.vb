' Sets up database tables and views, builds small SQL fragments, inspects table metadata, and logs
' how long SQL commands take. The setup routines send their statements one at a time through
' Sql2Execute, so the call order is the dependency order: a view that reads another view is
' dropped before it and created after it. The fragment builders return a parenthesised,
' comma-separated list that fits an SQL IN (...) clause. The metadata helpers read
' information_schema, or a one-row sample of a table. SqlIdomero is created before a command runs
' and Vege is called after it, so the logged time covers only what happens between those two
' points.
Imports System.Data.OleDb
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Web
Imports Devart.Data.PostgreSql
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class cls_sql

    ''' <summary>
    ''' Runs only when pt.lDemo converts to True. Each of the five tables is dropped and then
    ''' created again, so all of their rows are lost on every run. The IF NOT EXISTS on each CREATE
    ''' never applies, because the DROP just before it has already removed the table.
    ''' </summary>
    Sub CrmTablakLetrehozasa()
        If CBool(pt.lDemo) Then
            ' The tables refer to each other only through plain integer _id columns, with no
            ' foreign-key constraints, so no drop here is blocked by another table.
            pt.SQL.Sql2Execute("DROP TABLE IF EXISTS pt_crm_jegyzet", False, -1, True, 60, -1, "", "id")
            Sql2Execute("CREATE TABLE IF NOT EXISTS pt_crm_jegyzet ([pt_crm_ugy_id] INTEGER DEFAULT 0,[pt_crm_alfolyamat_id] INTEGER DEFAULT 0,[Kelt] TIMESTAMP DEFAULT CURRENT_TIMESTAMP,[Létrehozta pt_t_felhasznalo_id] INTEGER NOT NULL,[Jegyzet] TEXT DEFAULT '',[id] SERIAL PRIMARY KEY )", False, -1, True, 60, -1, "", "id")

            pt.SQL.Sql2Execute("DROP TABLE IF EXISTS pt_crm_ugy", False, -1, True, 60, -1, "", "id")
            Sql2Execute("CREATE TABLE IF NOT EXISTS pt_crm_ugy ([pt_crm_fofolyamat_id] INTEGER NOT NULL,[Kelt] TIMESTAMP WITHOUT TIME ZONE DEFAULT CURRENT_TIMESTAMP,[Határidő] TIMESTAMP WITHOUT TIME ZONE DEFAULT NULL,[Létrehozta pt_t_felhasznalo_id] INTEGER NOT NULL,[Felelős pt_t_felhasznalo_id] INTEGER DEFAULT 0,[Felelős csoport pt_t_felhasznalocsoportok_id] INTEGER DEFAULT 0,[Telefonszám] VARCHAR(50) DEFAULT '',[Email] VARCHAR(100) DEFAULT '',[pt_t_ugyfel_id] INTEGER DEFAULT 0,[Lezárva] BOOLEAN DEFAULT FALSE,[id] SERIAL PRIMARY KEY )", False, -1, True, 60, -1, "", "id")

            pt.SQL.Sql2Execute("DROP TABLE IF EXISTS pt_crm_ugy_alfolyamat", False, -1, True, 60, -1, "", "id")
            ' This CREATE is the only statement whose returned value reaches the user, through the
            ' message box; every other result in the method is discarded.
            pt_MsgBox.MsgBox(Sql2Execute("CREATE TABLE IF NOT EXISTS pt_crm_ugy_alfolyamat ([pt_crm_ugy_id] INTEGER NOT NULL,[Kelt] TIMESTAMP WITHOUT TIME ZONE DEFAULT CURRENT_TIMESTAMP,[Lezárva] BOOLEAN DEFAULT FALSE,[Határidő] TIMESTAMP WITHOUT TIME ZONE DEFAULT CURRENT_TIMESTAMP,[Létrehozta pt_t_felhasznalo_id] INTEGER NOT NULL,[Felelős pt_t_felhasznalo_id] INTEGER DEFAULT 0,[Felelős csoport pt_t_felhasznalocsoportok_id] INTEGER DEFAULT 0,[pt_crm_alfolyamat_id] INTEGER NOT NULL,[id] SERIAL PRIMARY KEY )", False, -1, True, 60, -1, "", "id"), MsgBoxStyle.OkOnly, Nothing)

            pt.SQL.Sql2Execute("DROP TABLE IF EXISTS pt_crm_fofolyamat", False, -1, True, 60, -1, "", "id")
            Sql2Execute("CREATE TABLE IF NOT EXISTS pt_crm_fofolyamat ([Főfolyamat elnevezése] VARCHAR(100) NOT NULL,[Főfolyamat leírása] TEXT DEFAULT '',[Aktív] BOOLEAN DEFAULT TRUE,[id] SERIAL PRIMARY KEY )", False, -1, True, 60, -1, "", "id")

            pt.SQL.Sql2Execute("DROP TABLE IF EXISTS pt_crm_alfolyamat", False, -1, True, 60, -1, "", "id")
            Sql2Execute("CREATE TABLE IF NOT EXISTS pt_crm_alfolyamat ([Alfolyamat elnevezése] VARCHAR(100) NOT NULL,[Alfolyamat leírása] TEXT DEFAULT '',[Sorrend] INTEGER DEFAULT 0,[Aktív] BOOLEAN DEFAULT TRUE,[pt_crm_fofolyamat_id] INTEGER NOT NULL,[id] SERIAL PRIMARY KEY )", False, -1, True, 60, -1, "", "id")
        End If
    End Sub

    ''' <summary>
    ''' Nothing runs unless the user answers Yes. The views are dropped first, then the six tables
    ''' are ensured, then the five views are created again.
    ''' </summary>
    Sub Fejlesztes_UgyfelhivoModulTablakLetrehozasa()
        If pt_MsgBox.MsgBox("Ezzel a funkcióval újra létrehozásra kerül az összes ügyfélhívó modullal kapcsolatos adattábla, minden eddigi adat elvész. Folytatás?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Nothing) = MsgBoxResult.Yes Then
            ' The views are dropped in reverse dependency order. The matrix view and the two link
            ' views read pt_v_uh_szolgaltatas, so that view goes last; dropping it earlier would
            ' fail while others still depend on it.
            pt.SQL.Sql2Execute("DROP VIEW pt_v_uh_matrix", True, -1, True, 60, -1, "", "id")
            pt.SQL.Sql2Execute("DROP VIEW pt_v_uh_ugyfelablak_es_szolgaltatas", True, -1, True, 60, -1, "", "id")
            pt.SQL.Sql2Execute("DROP VIEW pt_v_uh_felhasznalo_es_szolgaltatas", True, -1, True, 60, -1, "", "id")
            pt.SQL.Sql2Execute("DROP VIEW pt_v_uh_sorszam", True, -1, True, 60, -1, "", "id")
            pt.SQL.Sql2Execute("DROP VIEW pt_v_uh_szolgaltatas", True, -1, True, 60, -1, "", "id")

            ' CREATE TABLE IF NOT EXISTS leaves an existing table, with its rows and columns,
            ' untouched. Changes to a column list here therefore reach only databases that lack
            ' the table.
            Sql2Execute("CREATE TABLE IF NOT EXISTS pt_uh_ugyfelablak ([Ügyfélablak elnevezés] VARCHAR(50) NOT NULL,[Ügyfélablak azonosító] VARCHAR(3) NOT NULL,[Aktív] BOOLEAN DEFAULT TRUE,[id] SERIAL PRIMARY KEY )", False, -1, True, 60, -1, "", "id")
            Sql2Execute("CREATE TABLE IF NOT EXISTS pt_uh_szolgaltatas_kategoria ([Szolgáltatás kategória megnevezés] VARCHAR(100) NOT NULL,[Szolgáltatás kategória leírás] VARCHAR(250) DEFAULT '',[Szolgáltatás kategória megjegyzés] VARCHAR(250) DEFAULT '',[Aktív] BOOLEAN DEFAULT TRUE,[Súly] INTEGER DEFAULT 0,[Szülő pt_uh_szolgaltatas_kategoria_id] INTEGER DEFAULT 0,[Útvonal] TEXT DEFAULT '',[id] SERIAL PRIMARY KEY )", False, -1, True, 60, -1, "", "id")
            Sql2Execute("CREATE TABLE IF NOT EXISTS pt_uh_szolgaltatas ([Szolgáltatás megnevezés] VARCHAR(100) NOT NULL,[Szolgáltatás leírás] VARCHAR(250) DEFAULT '',[Szolgáltatás megjegyzés] VARCHAR(250) DEFAULT '',[Aktív] BOOLEAN DEFAULT TRUE,[Súly] INTEGER DEFAULT 0,[pt_uh_szolgaltatas_kategoria_id] INTEGER DEFAULT 0,[id] SERIAL PRIMARY KEY )", False, -1, True, 60, -1, "", "id")
            Sql2Execute("CREATE TABLE IF NOT EXISTS pt_uh_ugyfelablak_es_szolgaltatas ([pt_uh_ugyfelablak_id] INTEGER NOT NULL,[pt_uh_szolgaltatas_id] INTEGER NOT NULL,[Aktív] BOOLEAN DEFAULT TRUE,[id] SERIAL PRIMARY KEY )", False, -1, True, 60, -1, "", "id")
            Sql2Execute("CREATE TABLE IF NOT EXISTS pt_uh_felhasznalo_es_szolgaltatas ([pt_t_felhasznalo_id] INTEGER NOT NULL,[pt_uh_szolgaltatas_id] INTEGER NOT NULL,[Aktív] BOOLEAN DEFAULT TRUE,[id] SERIAL PRIMARY KEY )", False, -1, True, 60, -1, "", "id")
            ' A new row starts with pt_uh_x_statusz_id set to 1 and with NULL for both later
            ' timestamps. The columns that record who called the row default to 0 rather than
            ' NULL.
            Sql2Execute("CREATE TABLE IF NOT EXISTS pt_uh_sorszam ([pt_uh_szolgaltatas_id] INTEGER NOT NULL,[Kelt] TIMESTAMP WITHOUT TIME ZONE DEFAULT CURRENT_TIMESTAMP,[Sorszám] INTEGER NOT NULL,[pt_uh_x_statusz_id] INTEGER DEFAULT 1,[Behívás időpontja] TIMESTAMP WITHOUT TIME ZONE DEFAULT NULL,[Behívta pt_t_felhasznalo_id] INTEGER DEFAULT 0,[Behívta pt_uh_ugyfelablak_id] INTEGER DEFAULT 0,[Lezárás időpontja] TIMESTAMP WITHOUT TIME ZONE DEFAULT NULL,[id] SERIAL PRIMARY KEY )", False, -1, True, 60, -1, "", "id")

            ' This view is created first because the next three views join it. The LEFT JOIN keeps
            ' services whose category id is 0 or has no match; those rows get a NULL Útvonal.
            pt.SQL.Sql2Execute("CREATE OR REPLACE VIEW pt_v_uh_szolgaltatas AS SELECT pt_uh_szolgaltatas.*,pt_uh_szolgaltatas_kategoria.[Útvonal] FROM pt_uh_szolgaltatas LEFT JOIN pt_uh_szolgaltatas_kategoria ON pt_uh_szolgaltatas_kategoria.[id]=pt_uh_szolgaltatas.[pt_uh_szolgaltatas_kategoria_id] ", False, -1, True, 60, -1, "", "id")
            pt.SQL.Sql2Execute("CREATE OR REPLACE VIEW pt_v_uh_ugyfelablak_es_szolgaltatas AS SELECT pt_uh_ugyfelablak_es_szolgaltatas.*, pt_uh_ugyfelablak.[Ügyfélablak elnevezés],pt_uh_ugyfelablak.[Ügyfélablak azonosító],pt_uh_ugyfelablak.[Aktív] AS [Ügyfélablak aktív],pt_v_uh_szolgaltatas.[Szolgáltatás megnevezés],pt_v_uh_szolgaltatas.[Aktív] AS [Szolgáltatás aktív] FROM pt_uh_ugyfelablak_es_szolgaltatas LEFT JOIN pt_uh_ugyfelablak ON pt_uh_ugyfelablak.[id] = pt_uh_ugyfelablak_es_szolgaltatas.[pt_uh_ugyfelablak_id] LEFT JOIN pt_v_uh_szolgaltatas ON pt_v_uh_szolgaltatas.[id] = pt_uh_ugyfelablak_es_szolgaltatas.[pt_uh_szolgaltatas_id] ", False, -1, True, 60, -1, "", "id")
            pt.SQL.Sql2Execute("CREATE OR REPLACE VIEW pt_v_uh_felhasznalo_es_szolgaltatas AS SELECT pt_uh_felhasznalo_es_szolgaltatas.*, pt_v_t_felhasznalo.[Név],pt_v_t_felhasznalo.[Aktív] AS [Felhasználó aktív],pt_v_uh_szolgaltatas.[Szolgáltatás megnevezés],pt_v_uh_szolgaltatas.[Aktív] AS [Szolgáltatás aktív] FROM pt_uh_felhasznalo_es_szolgaltatas LEFT JOIN pt_v_t_felhasznalo ON pt_v_t_felhasznalo.[id] = pt_uh_felhasznalo_es_szolgaltatas.[pt_t_felhasznalo_id] LEFT JOIN pt_v_uh_szolgaltatas ON pt_v_uh_szolgaltatas.[id] = pt_uh_felhasznalo_es_szolgaltatas.[pt_uh_szolgaltatas_id] ", False, -1, True, 60, -1, "", "id")
            pt.SQL.Sql2Execute("CREATE OR REPLACE VIEW pt_v_uh_sorszam AS SELECT pt_uh_sorszam.*,pt_v_uh_szolgaltatas.[Szolgáltatás megnevezés],pt_v_uh_szolgaltatas.[Szolgáltatás megjegyzés] FROM pt_uh_sorszam LEFT JOIN pt_v_uh_szolgaltatas ON pt_v_uh_szolgaltatas.[id]=pt_uh_sorszam.[pt_uh_szolgaltatas_id] ", False, -1, True, 60, -1, "", "id")
            ' Uses inner joins and filters on three Aktív flags: the user link, the window link
            ' and the service must all be active. The result is one row for each user and window
            ' pair that share a service.
            pt.SQL.Sql2Execute("CREATE OR REPLACE VIEW pt_v_uh_matrix AS SELECT pt_uh_felhasznalo_es_szolgaltatas.[pt_t_felhasznalo_id],pt_uh_felhasznalo_es_szolgaltatas.[pt_uh_szolgaltatas_id],pt_uh_ugyfelablak_es_szolgaltatas.[pt_uh_ugyfelablak_id],pt_v_uh_szolgaltatas.[Szolgáltatás megnevezés],pt_uh_ugyfelablak.[Ügyfélablak elnevezés] FROM pt_uh_felhasznalo_es_szolgaltatas JOIN pt_uh_ugyfelablak_es_szolgaltatas ON pt_uh_ugyfelablak_es_szolgaltatas.[pt_uh_szolgaltatas_id]=pt_uh_felhasznalo_es_szolgaltatas.[pt_uh_szolgaltatas_id] JOIN pt_v_uh_szolgaltatas ON pt_v_uh_szolgaltatas.[id]=pt_uh_felhasznalo_es_szolgaltatas.[pt_uh_szolgaltatas_id] JOIN pt_uh_ugyfelablak ON pt_uh_ugyfelablak.[id]=pt_uh_ugyfelablak_es_szolgaltatas.[pt_uh_ugyfelablak_id] WHERE pt_uh_felhasznalo_es_szolgaltatas.[Aktív]=TRUE AND pt_uh_ugyfelablak_es_szolgaltatas.[Aktív]=TRUE AND pt_v_uh_szolgaltatas.[Aktív]=TRUE ", False, -1, True, 60, -1, "", "id")

            ' Appears whenever the calls above return, because none of their results are checked.
            pt_MsgBox.MsgBox("Ügyfélhívó tábla létrehoz kész.", MsgBoxStyle.Information, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Example: {3, 7, 9} gives "(3,7,9)". An empty array gives "()".
    ''' </summary>
    Function Array2WhereInhez(ByVal aErtekek As Integer()) As String
        Return "(" & String.Join(Of Integer)(",", aErtekek) & ")"
    End Function

    ''' <summary>
    ''' Reads only the first column of each row, in row order, and concatenates its values unquoted,
    ''' so it suits numeric values. Example: rows holding 5 and 8 give "(5,8)"; no rows give "()".
    ''' </summary>
    Function DtField2WhereInhez(ByVal dt As DataTable) As String
        Dim cEredmeny As String = ""
        cEredmeny &= "("
        For nSor As Integer = 0 To dt.Rows.Count - 1
            cEredmeny = cEredmeny & dt.Rows(nSor)(0)
            If nSor < dt.Rows.Count - 1 Then cEredmeny &= ","
        Next
        cEredmeny &= ")"
        Return cEredmeny
    End Function

    ''' <summary>
    ''' Each element passes through pt.SqlT and is wrapped in single quotes. For an empty array
    ''' UBound is -1, the loop does not run, and the result is "()".
    ''' </summary>
    Function StrArray2WhereInhez(ByVal aErtekek As String()) As String
        Dim cEredmeny As String = ""
        cEredmeny &= "("
        For nElem As Integer = 0 To UBound(aErtekek, 1)
            cEredmeny = cEredmeny & "'" & pt.SqlT(aErtekek(nElem), -1, -1) & "'"
            If nElem < UBound(aErtekek, 1) Then cEredmeny &= ","
        Next
        cEredmeny &= ")"
        Return cEredmeny
    End Function

    ''' <summary>
    ''' Fetches at most one row just to get the column list, which comes back even for an empty
    ''' table. The match on the caption is exact, including case. A Nothing result counts as False.
    ''' The table name goes into the SQL unchanged.
    ''' </summary>
    Function MezoTablabanLetezik(ByVal cTablaNeve As String, ByVal cMezoNeve As String) As Boolean
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM " & cTablaNeve & " LIMIT 1", True, Nothing)
        If IsNothing(dt) Then
            Return False
        Else
            For nOszlop As Integer = 0 To dt.Columns.Count - 1
                If dt.Columns(nOszlop).Caption = cMezoNeve Then Return True
            Next
            Return False
        End If
    End Function

    ''' <summary>
    ''' Treats a missing table as having zero rows, so a query result can be passed in without
    ''' checking it first.
    ''' </summary>
    Function RowCountInDt(ByVal dt As DataTable) As Integer
        If IsNothing(dt) Then Return 0
        Return dt.Rows.Count
    End Function

    ''' <summary>
    ''' Without " ORDER BY ", the clause is inserted before " LIMIT ". Example: "SELECT * FROM t
    ''' LIMIT 5" with "a" becomes "SELECT * FROM t ORDER BY a LIMIT 5". With neither clause present,
    ''' the query is returned unchanged.
    ''' </summary>
    Function ReplaceOrderByClause(ByVal originalSql As String, ByVal newOrderByFields As String) As String
        If InStr(originalSql, " ORDER BY ") = 0 Then
            originalSql = Replace(originalSql, " LIMIT ", " ORDER BY " & newOrderByFields & " LIMIT ")
            Return originalSql
        End If

        ' Regex pattern to find "ORDER BY" and match it up to a following LIMIT or the end
        Dim pattern As String = "\bORDER BY\b.*?(?=\s+LIMIT\b|$)"

        ' New "ORDER BY" clause
        Dim newOrderBy As String = "ORDER BY " & newOrderByFields

        ' Use Regex.Replace to substitute the existing "ORDER BY" clause with the new one
        Dim updatedSql As String = Regex.Replace(originalSql, pattern, newOrderBy, RegexOptions.IgnoreCase)

        ' The match runs from ORDER BY up to a following LIMIT or the end of the string, so a LIMIT
        ' after it is kept. Example: "... ORDER BY a LIMIT 10" with "b" gives "... ORDER BY b LIMIT 10".
        ' Since "." does not cross a newline, the ORDER BY clause must not span lines.
        Return updatedSql
    End Function

    ''' <summary>
    ''' The lookup is exact and case-sensitive. "integer" gives True, while "INTEGER" or
    ''' "numeric(10,2)" give False.
    ''' </summary>
    Function IsNumericType(ByVal columnType As String) As Boolean
        ' Known numeric types in PostgreSQL
        Dim numericTypes As String() = {"smallint", "integer", "bigint", "decimal", "numeric",
                                        "real", "double precision", "serial", "bigserial", "money"}
        Return numericTypes.Contains(columnType)
    End Function

    ''' <summary>
    ''' Returns the scale of the column from information_schema, for example 2 for numeric(12,2).
    ''' Returns -1 when no row is found or when the scale is NULL.
    ''' </summary>
    Function SqlMezoTizedeseinekSzama(ByVal cTablaNeve As String, ByVal cMezoNeve As String) As Integer

        ' Every "pt_v_" is replaced with "pt_", so a view name is looked up as a table name:
        ' "pt_v_uh_sorszam" becomes "pt_uh_sorszam". Only the public schema is searched.
        Dim lekeres As String = "SELECT numeric_scale FROM information_schema.columns WHERE table_schema = 'public' AND table_name = '" & pt.SqlT(Replace(cTablaNeve, "pt_v_", "pt_"), -1, -1) & "' AND column_name = '" & pt.SqlT(cMezoNeve, -1, -1) & "' LIMIT 1"
        Dim dt As DataTable = pt.SQL.Sql2DataTable(lekeres, False, Nothing)

        If Not IsNothing(dt) AndAlso dt.Rows.Count = 1 Then Return If(IsDBNull(dt.Rows(0)("numeric_scale")), -1, CInt(dt.Rows(0)("numeric_scale")))

        Return -1

    End Function

    ''' <summary>
    ''' EXISTS always returns exactly one boolean row. The comparison is exact, and PostgreSQL
    ''' stores unquoted names in lowercase, so the name must be given in its stored case.
    ''' </summary>
    Function Tablaletezik(ByVal cTablaneve As String) As Boolean

        Dim lekeres As String = "SELECT EXISTS (SELECT 1 FROM information_schema.tables WHERE table_schema = 'public' AND table_name = '" & pt.SqlT(cTablaneve, -1, -1) & "')"
        Dim dt As DataTable = Sql2DataTable(lekeres, False, Nothing)

        Return CBool(dt.Rows(0)(0))

    End Function

    ''' <summary>
    ''' The constructor records the start time, so create the object just before the command and
    ''' call Vege after it finishes.
    ''' </summary>
    Private Class SqlIdomero
        Private dStartTime As DateTime
        Private dEndTime As DateTime
        Private tsElapsedTime As TimeSpan

        Public Sub New()
            dStartTime = Now
        End Sub

        ''' <summary>
        ''' Writes a line only while logging is switched on, and skips any command whose upper-cased
        ''' text contains "JELSZÓ". Each line holds four tab-separated fields: start, end, elapsed
        ''' seconds, command. Example: 1234 ms is logged as 1.23.
        ''' </summary>
        Public Sub Vege(ByVal cSqlCommand As String)
            If pt.SQL.lSqlNaplozas_Bekapcsolva Then
                If InStr(UCase(cSqlCommand), "JELSZÓ") = 0 Then
                    dEndTime = Now
                    tsElapsedTime = dEndTime.Subtract(dStartTime)
                    Dim cSor As String = ""
                    ' The timestamps keep whole seconds only, so a short command shows the same
                    ' start and end time; only the elapsed field tells such commands apart.
                    cSor = cSor & Format(dStartTime, "yyyy.MM.dd HH:mm:ss") & vbTab
                    cSor = cSor & Format(dEndTime, "yyyy.MM.dd HH:mm:ss") & vbTab
                    cSor = cSor & CStr(Math.Round(tsElapsedTime.TotalMilliseconds / 1000, 2)) & vbTab
                    cSor &= cSqlCommand
                    ' The file is opened in append mode and closed again for each logged line. The
                    ' nested class reaches cSqlNaplozas_FileNeve without an instance, so that name
                    ' must be a Shared member.
                    Dim sw As StreamWriter = File.AppendText(cSqlNaplozas_FileNeve)
                    sw.WriteLine(cSor)
                    sw.Close()
                End If
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Pairs a field name with a value of any type. sMezoEsErtek below has the same shape.
    ''' </summary>
    Public Structure SqlMezoEsErtek
        Public SqlMezoNeve As String
        Public SqlMezoErteke As Object
    End Structure

    Public Structure pt_x_navosz30_vatrate
        Public cTípus As String
        Public cÉrték As String
        Public cJelentés As String
        Public cÁfaTörvényHivatkozás As String
        Public cHasználatiPélda As String
    End Structure

    Public Structure sMezoEsErtek
        Public cMezo As String
        Public oErtek As Object
    End Structure

End Class

Public Class cls_SqlPostgre

End Class
