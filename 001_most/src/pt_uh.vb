' Manages a module-wide PostgreSQL connection to the _pt_most_bejelentkezes database and a
' sequence-number redirect dialog. KapcsolodasUh opens an SSL-required UTF-8 connection on port
' 5432 of cTmServer and must succeed before conPgUh is used. ZarasUh closes it. SorszamAtiranyitas
' loads one pt_uh_sorszam row, fills the dialog with its number and the active services, and
' reports whether the dialog was confirmed.
Imports Devart.Data.PostgreSql

Module pt_uh

    ''' Az uh összes adata itt (a _pt_most_bejelentkezes adatbázisban van).
    Public conPgUh As PgSqlConnection
    Function KapcsolodasUh() As Boolean

        On Error GoTo Hiba

        Dim csb As New PgSqlConnectionStringBuilder

        csb.Host = cTmServer
        csb.Database = "_pt_most_bejelentkezes"
        csb.Port = 5432
        csb.Password = most_runtime.Class1.BelepesiAdatok.PostgreSqlSrv3.Password
        csb.UserId = SQL.GetPw(SQL.secPgMostUser)
        csb.SslMode = Devart.Data.PostgreSql.SslMode.Require
        csb.Charset = "UTF8"

        conPgUh = New PgSqlConnection(csb.ConnectionString)
        conPgUh.Open()

        Return True

' Any failure ends up here: the connection string is logged with passwords masked and False is
' returned.
Hiba:
        HibaUz("Kapcsolódás a _pt_most_bejelentkezes adatbázishoz nem sikerült." & vbCrLf & _
               "ConnectionString: " & JelszavakElrejteseSzovegben(csb.ConnectionString), Err.GetException(), False, False, False, "")
        Return False
    End Function
    Sub ZarasUh()
        Try
            ' Errors are ignored, including conPgUh being Nothing.
            conPgUh.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Átirányít egy sorszámot egy másik szolgáltatásra.
    ''' </summary>
    ''' <returns>True= sikerült az átirányítás, egyébként False.</returns>
    Public Function SorszamAtiranyitas(ByVal nPt_uh_sorszam_id As Integer) As Boolean
        Dim dt As DataTable
        dt = SQL.Sql2DataTable("SELECT * FROM pt_uh_sorszam WHERE [id]=" & nPt_uh_sorszam_id & " LIMIT 1", False, Nothing)

        Dim frm As New frm_uh_SorszamAtiranyitasa_Adatlap

        ' Assumes the id exists; with no row, Rows(0) throws.
        frm.txt_AtiranyitasraKivalasztottSorszam.Text = dt.Rows(0).Item("Sorszám")

        SQL.Sql2ComboBox("SELECT [Szolgáltatás útvonal és megnevezés],[id] FROM pt_v_uh_szolgaltatas WHERE [Aktív]=TRUE ORDER BY [Szolgáltatás útvonal és megnevezés]", frm.cmb_Szolgaltatas, Nothing, False, "", "Összes")

        Dim ret As DialogResult = ShowForm(frm, frm_Main_ref.ToolTip1, frm_Main_ref, Nothing, True, True)
        If ret = Windows.Forms.DialogResult.OK Then Return True Else Return False
    End Function

End Module
