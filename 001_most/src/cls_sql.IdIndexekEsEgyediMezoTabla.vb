' Provides database housekeeping helpers: creating a companion "_egyedimezo" table for a base
' table, filling a CheckedListBox from a query, pulling the first column name out of SELECT text,
' and rebuilding id sequences and primary keys on PostgreSQL tables. All SQL goes through
' Sql2DataTable and Sql2Execute, called on this instance or on pt.SQL. IdIndexekLetrehozasa
' handles each public table matching LIKE 'pt_%' in a fixed order: delete null keys, recreate the
' sequence, set NOT NULL, attach ownership, move the sequence past the current maximum, install it
' as the default, then add the primary key.
Imports Devart.Data.PostgreSql
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Data.SqlClient
Imports System.Dynamic
Imports DocumentFormat.OpenXml.Drawing
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Security.Cryptography
Imports System.Net.WebRequestMethods
Imports Microsoft.VisualBasic.CompilerServices
Imports File = System.IO.File
Imports Microsoft.Web.WebView2.WinForms
Imports Microsoft.VisualBasic.Logging
Imports Devart.Common
Imports File_IO = Microsoft.VisualBasic.FileIO.FileSystem
Imports OpenPop.Mime.Header
Imports DocumentFormat.OpenXml.Bibliography
Imports System.Windows.Forms.LinkLabel
Imports OpenPop.Mime.Decode
Imports System.Management
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports OpenPop.Mime
Imports most.clsSzotar

Partial Public Class cls_sql

    ''' <summary>
    ''' Builds "&lt;base&gt;_egyedimezo" with a link column and a serial key, after refreshing the
    ''' views. An existing companion table that holds no rows is dropped first, so the CREATE below
    ''' builds it again.
    ''' </summary>
    Private Sub EgyediMezoTablaLetrehozasa(cAlapTablaNeve As String)
        NezetekLetrehozasaFrissitese(True)
        Dim dt As DataTable = pt.SQL.Sql2DataTable($"Select * FROM {cAlapTablaNeve}_egyedimezo LIMIT 1", True, Nothing)
        If Not IsNothing(dt) Then
            If dt.Rows.Count = 0 Then
                'SemmiNincsBenne des van plusz tábla mezöje, akkor tábla frissítése
                pt.SQL.Sql2Execute("DROP TABLE " & cAlapTablaNeve & "_egyedimezo", True, -1, False, 60, -1, "", "id")
            End If
        End If

        ' The foreign key uses ON DELETE CASCADE, so deleting a base-table row also deletes its
        ' companion rows.
        Sql2Execute($"CREATE TABLE IF NOT EXISTS " & cAlapTablaNeve & "_egyedimezo ([egyedimezo_" & cAlapTablaNeve & "_id] INTEGER REFERENCES " & cAlapTablaNeve & " ON DELETE CASCADE,[egyedimezo_id] SERIAL PRIMARY KEY )", True, -1, False, 60, -1, "", "id")


        ' If the statement above did not create the table, this creates it without the foreign
        ' key. Otherwise IF NOT EXISTS makes it do nothing.
        Sql2Execute($"CREATE TABLE IF NOT EXISTS " & cAlapTablaNeve & "_egyedimezo ([egyedimezo_" & cAlapTablaNeve & "_id] INTEGER,[egyedimezo_id] SERIAL PRIMARY KEY )", False, -1, True, 60, -1, "", "id")
    End Sub

    Public Sub WebaruhazTablakLetrehozasa()

    End Sub

    Public Sub PenztargepenTermekkodFeltoltese(ByVal lNullarol As Boolean)

    End Sub

    ''' <summary>
    ''' Column 0 supplies the item texts, all checked when lSelectAll is set. When the query returns
    ''' exactly two columns, column 1 goes into an Integer array in chk.Tag with the same indexes as
    ''' the items. For example, three (name, id) rows give three items and a three-element array.
    ''' With any other column count, Tag is Nothing.
    ''' </summary>
    Public Sub Sql2CheckedListBox(cSQL As String, chk As CheckedListBox, Optional lSelectAll As Boolean = False)
        Dim i As Integer
        Dim dt As DataTable = Sql2DataTable(cSQL, False, Nothing)
        chk.Items.Clear()
        Dim iasd() As Integer = Nothing
        If dt.Columns.Count = 2 Then
            ReDim iasd(dt.Rows.Count - 1)
        End If
        For i = 0 To dt.Rows.Count - 1
            chk.Items.Add(dt.Rows(i)(0), lSelectAll)
            If dt.Columns.Count = 2 Then
                iasd(i) = dt.Rows(i)(1)
            End If
        Next
        dt.Dispose()

        chk.Tag = iasd
        chk.BackColor = pt.cIntputMezoHatterszine
        chk.ForeColor = pt.cIntputMezoEloterszine
        chk.CheckOnClick = True
    End Sub

    ''' <summary>
    ''' Starts at index 7 to skip "SELECT ", after "DISTINCT " has been removed. Copies characters
    ''' up to the first comma and drops backticks and square brackets. "SELECT [nev],[id] FROM t"
    ''' gives "nev". Without a comma, everything after "SELECT " is kept.
    ''' </summary>
    Public Function ElsoMezoNeve(cSqlSelect As String) As String
        ElsoMezoNeve = ""

        cSqlSelect = Replace(cSqlSelect, "DISTINCT ", "")

        For x As Integer = 7 To cSqlSelect.Length - 1
            If cSqlSelect.Chars(x) <> "`" And cSqlSelect.Chars(x) <> "[" And cSqlSelect.Chars(x) <> "]" And cSqlSelect.Chars(x) <> "," Then
                ElsoMezoNeve = ElsoMezoNeve & cSqlSelect.Chars(x)
            Else
                If cSqlSelect.Chars(x) = "," Then
                    Exit For
                End If
            End If
        Next

    End Function

    Public Sub IndexekTorlese()

    End Sub

    Public Sub IdIndexekLetrehozasa()

        Dim dt_tabla As DataTable = pt.SQL.Sql2DataTable("select tablename from pg_tables " &
              " where schemaname = 'public' and tablename LIKE 'pt_%'", False, Nothing)

        Dim lEgyediMezo As Boolean

        For i As Integer = 0 To dt_tabla.Rows.Count - 1

            Dim cTableName As String = dt_tabla.Rows(i)("tablename")

            ' Tables ending in "_egyedimezo" are keyed on egyedimezo_id, except pt_x_egyedimezo,
            ' which is treated as an ordinary table with an id key.
            lEgyediMezo = IIf(pt.SRight(cTableName, "_egyedimezo".Length) = "_egyedimezo", True, False)
            If cTableName = "pt_x_egyedimezo" Then
                lEgyediMezo = False
            End If
            Dim cSEQUENCE_name As String
            If lEgyediMezo Then
                ' For example, "pt_a_egyedimezo" gets the sequence
                ' "pt_a_egyedimezo_egyedimezo_id_seq".
                cSEQUENCE_name = dt_tabla.Rows(i)("tablename") & "_egyedimezo_id_seq"
            Else
                cSEQUENCE_name = dt_tabla.Rows(i)("tablename") & "_id_seq"
            End If

            'RegiNullaId
            If lEgyediMezo Then
                ' Rows with a null key are removed first so that the NOT NULL change and the
                ' primary key below can succeed.
                pt.SQL.Sql2Execute("DELETE FROM " & cTableName & " WHERE [egyedimezo_id] IS NULL", False, -1, True, 60, -1, "", "id")
            Else
                pt.SQL.Sql2Execute("DELETE FROM " & cTableName & " WHERE [id] IS NULL", False, -1, True, 60, -1, "", "id")
            End If

            ' CASCADE also removes any column default that used the old sequence, which is why the
            ' default is set again further down.
            pt.SQL.Sql2Execute("DROP SEQUENCE IF EXISTS " & cSEQUENCE_name & " CASCADE", False, -1, True, 60, -1, "", "id")
            pt.SQL.Sql2Execute("CREATE SEQUENCE " & cSEQUENCE_name, True, -1, False, 60, -1, "", "id")


            If lEgyediMezo Then
                pt.SQL.Sql2Execute("ALTER TABLE " & dt_tabla.Rows(i)("tablename") & " ALTER COLUMN [egyedimezo_id] SET NOT NULL", False, -1, True, 60, -1, "", "id")
            Else
                pt.SQL.Sql2Execute("ALTER TABLE " & dt_tabla.Rows(i)("tablename") & " ALTER COLUMN [id] SET NOT NULL", False, -1, True, 60, -1, "", "id")
            End If

            If lEgyediMezo Then
                pt.SQL.Sql2Execute("ALTER SEQUENCE " & cSEQUENCE_name & " OWNED BY " & cTableName & ".egyedimezo_id", False, -1, True, 60, -1, "", "id")
            Else
                pt.SQL.Sql2Execute("ALTER SEQUENCE " & cSEQUENCE_name & " OWNED BY " & cTableName & ".id", False, -1, True, 60, -1, "", "id")
            End If

            Dim dt As DataTable
            Dim nLast_ID As Integer
            If lEgyediMezo Then
                dt = pt.SQL.Sql2DataTable("SELECT MAX([egyedimezo_id]) FROM " & cTableName, False, Nothing)
            Else
                dt = pt.SQL.Sql2DataTable("SELECT MAX([id]) FROM " & cTableName, False, Nothing)
            End If
            ' The sequence is set to the highest key plus one. MAX 41 gives setval 42, so with
            ' PostgreSQL's two-argument setval the next row gets 43. If no row comes back, the
            ' value set is 1.
            nLast_ID = 0
            If dt.Rows.Count = 1 Then
                nLast_ID = Convert.ToInt32(pt.Sval(dt.Rows(0)(0)))
            End If
            nLast_ID += 1
            dt.Dispose()
            pt.SQL.Sql2Execute("SELECT setval('" & cSEQUENCE_name & "'," & nLast_ID & ")", False, -1, True, 60, -1, "", "id")

            If lEgyediMezo Then
                pt.SQL.Sql2Execute("ALTER TABLE " & dt_tabla.Rows(i)("tablename") & $" ALTER COLUMN [egyedimezo_id] SET DEFAULT nextval('" & cSEQUENCE_name & "')", False, -1, True, 60, -1, "", "id")
            Else
                ' Here the sequence name is rebuilt from the table name and "_id_seq", which
                ' equals cSEQUENCE_name in this branch.
                pt.SQL.Sql2Execute("ALTER TABLE " & dt_tabla.Rows(i)("tablename") & $" ALTER COLUMN [id] SET DEFAULT nextval('" & dt_tabla.Rows(i)("tablename") & $"_id_seq')", False, -1, True, 60, -1, "", "id")
            End If

            If lEgyediMezo Then
                ' The constraint is named after the table plus "_pkey".
                pt.SQL.Sql2Execute("ALTER TABLE " & dt_tabla.Rows(i)("tablename") & " ADD CONSTRAINT " & dt_tabla.Rows(i)("tablename") & "_pkey PRIMARY KEY(egyedimezo_id)", True, -1, False, 60, -1, "", "id")
            Else
                pt.SQL.Sql2Execute("ALTER TABLE " & dt_tabla.Rows(i)("tablename") & " ADD CONSTRAINT " & dt_tabla.Rows(i)("tablename") & "_pkey PRIMARY KEY(id)", True, -1, False, 60, -1, "", "id")
            End If

        Next

        dt_tabla.Dispose()

    End Sub

End Class
