' Sends an invoice PDF to a remote PostgreSQL invoice store and later reads back when it was
' printed there. Both public methods first call TmTavszamlaKapcsolodas, which opens a new
' connection into PGcon, and they close it before returning. TavszamlaKuldes prints the document
' to a temporary PDF and inserts it with a new random SID into the remote pt_tavszamla table. It
' then asks a web service to send a notification email for that SID and records the send in the
' local pt_m_bizonylat_fej_tavszamla table. TavszamlaNyomtatasiDatumanakLekerdezese uses that SID
' to read the print time.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Devart.Data.PostgreSql
Imports System.IO

Public Class cls_Tavszamla

    Private PGcon As PgSqlConnection = Nothing
    Private PGstring As PgSqlConnectionStringBuilder

    ''' <summary>
    ''' Builds the connection with a 5-second timeout and the UTF8 charset, taking user and password
    ''' from SQL.GetPw. On failure it shows a message and returns False, and both public methods
    ''' then stop before using PGcon.
    ''' </summary>
    Private Function TmTavszamlaKapcsolodas() As Boolean

        PGstring = New PgSqlConnectionStringBuilder
        PGstring.Database = "_pt_tavszamla"
        PGstring.Host = "remote-invoice.example"
        PGstring.Port = 5432
        PGstring.Password = SQL.GetPw(SQL.secPgMostPasswordTSZ)
        PGstring.UserId = SQL.GetPw(SQL.secPgMostUserTSZ)
        PGstring.ConnectionTimeout = 5
        PGstring.Charset = "UTF8"

        PGcon = New PgSqlConnection(PGstring.ConnectionString)

        Try
            PGcon.Open()
            Return True
        Catch ex As Exception
            HibaUz("A távszámla szolgáltatáshoz tartozó szerver nem elérhető! Ellenőrizze internet kapcsolatát és/vagy próbálja később újra.", ex, False, False, False, "")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns the remote print time for a SID. It returns the default Date value when the
    ''' connection fails, no row matches, the column is NULL or the query throws, so callers cannot
    ''' tell these cases apart.
    ''' </summary>
    Public Function TavszamlaNyomtatasiDatumanakLekerdezese(cSID As String) As Date

        Dim dDatum As Date = Nothing
        If Not TmTavszamlaKapcsolodas() Then Return Nothing

        Dim PGcmd As New PgSqlCommand
        ' Identifiers are written in brackets, and the two Replace calls turn each [ and ] into a
        ' double quote, so the accented column name with spaces becomes a quoted identifier.
        Dim sql As String = "SELECT [Kinyomtatás időpontja] FROM pt_tavszamla WHERE [SID]=? LIMIT 1"
        sql = Replace(sql, "[", Chr(34))
        sql = Replace(sql, "]", Chr(34))

        Try
            Dim data As New DataTable
            Dim mycommand As New PgSqlCommand(sql, PGcon)
            mycommand.Parameters.AddWithValue("@SID", cSID)
            Dim myDataAdapter As New PgSqlDataAdapter()
            myDataAdapter.SelectCommand = mycommand
            myDataAdapter.Fill(data)
            ' With LIMIT 1 the only other outcome is zero rows, which is treated like a NULL print
            ' time.
            If data.Rows.Count = 1 Then
                If IsDBNull(data.Rows(0)("Kinyomtatás időpontja")) Then
                    PGcon.Close()
                    Return Nothing
                Else
                    PGcon.Close()
                    Return data.Rows(0)("Kinyomtatás időpontja")
                End If
            Else
                PGcon.Close()
                Return Nothing
            End If

        Catch ex As Exception
            PGcon.Close()
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns False when the server cannot be reached or the remote insert fails. An empty
    ''' cToEmail falls back to the customer's Email column, and lMasolat is passed negated to the
    ''' print routine.
    ''' </summary>
    Public Function TavszamlaKuldes(nPt_m_bizonylat_fej_id As Integer, Optional cToEmail As String = "", Optional lMasolat As Boolean = False) As Boolean

        If Not TmTavszamlaKapcsolodas() Then Return False

        Try
        Dim ws_pt As New hu.zaldavik.tavszamla.zaldavik_tavszamla
        Dim dt As DataTable
        Dim dt_ugyfel As DataTable
        Dim cUniqueSID As String = ""
        Dim nFejId As Integer = nPt_m_bizonylat_fej_id
        ' Any leftover file with the same temp path is deleted first, so the bytes read below come
        ' from this print run.
        Dim cFileNeve As String = bizonylat_nyomtatas.PdfFileNeve(nFejId, "", "", False, False)
        cFileNeve = System.IO.Path.GetTempPath() & cFileNeve
        If System.IO.File.Exists(cFileNeve) Then
            System.IO.File.Delete(cFileNeve)
        End If
        bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id, Nothing, cFileNeve, False, Not lMasolat, False, False, False, False)
        dt = SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
        dt_ugyfel = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & dt.Rows(0)("pt_t_ugyfel_id") & " " & "LIMIT 1", False, Nothing)
        Dim btFile As Byte() = File2ByteArray(cFileNeve)

        'pt_tavszamla táblába az elküldött számla mentése
        Dim cSQL As String

        drPt_t_cegadatok_ini()

        If cToEmail = "" Then cToEmail = dt_ugyfel.Rows(0)("Email")
        ' A new 40-character SID on every send identifies the remote row; it is passed to the
        ' email service and stored in the local record.
        cUniqueSID = Veletlen(40)
        ' The placeholders follow the order in which parameters are added below: SID, PDF bytes,
        ' sender, recipient, name, tax number, invoice number. The remote print deadline, 14 days
        ' from now, is built into the text.
        cSQL = "INSERT INTO pt_tavszamla ([SID],[Számla PDF],[Feladó email],[Címzett email],[Név],[Adószám],[Számla sorszáma],[Nyomtatás határideje]) VALUES (?, ?," &
            "?," & "?," & "?," & "?," &
            "?," &
            "'" & SQL.SqlDatum(Now.AddDays(14), True, False) & "'" &
            ")"
        cSQL = Replace(cSQL, "[", Chr(34))
        cSQL = Replace(cSQL, "]", Chr(34))

        Dim bytes() As Byte
        Dim fs As System.IO.FileStream
        Dim numBytes As UInteger
        numBytes = 0

        fs = New System.IO.FileStream(cFileNeve, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        numBytes = fs.Length
        ReDim bytes(CInt(numBytes) - 1)
        fs.Read(bytes, 0, numBytes)
        fs.Close()

        Dim sqlcmd As PgSqlCommand = New PgSqlCommand
        sqlcmd.Connection = PGcon
        sqlcmd.CommandText = cSQL
        sqlcmd.Parameters.AddWithValue("@SID", cUniqueSID)
        sqlcmd.Parameters.AddWithValue("@FILE", bytes)
        ' Sender, name and tax number come from the company row that drPt_t_cegadatok_ini loads
        ' above, so that call must come first.
        sqlcmd.Parameters.AddWithValue("@FELADO", Strim(drPt_t_cegadatok("Email"), "", False))
        sqlcmd.Parameters.AddWithValue("@CIMZETT", cToEmail)
        sqlcmd.Parameters.AddWithValue("@NEV", drPt_t_cegadatok("Név").ToString())
        sqlcmd.Parameters.AddWithValue("@ADOSZAM", drPt_t_cegadatok("Adószám").ToString())
        sqlcmd.Parameters.AddWithValue("@SORSZAM", Strim(dt.Rows(0)("Bizonylat sorszám"), "", False))

        ' A failed insert is reported and stops the sending. The email and the local record are skipped.
        Try
            If sqlcmd.ExecuteNonQuery() = 1 Then
            End If
        Catch ex As Exception
            HibaUz("Adatbázisművelet a távoli szerveren sikertelen.", ex, True, False, False, "")
            Return False
        End Try

        'Értesítő üzenet kiküldése
        Dim cError_inner As String = ""
        ' A failed email only shows a message and does not stop the local update, and the string
        ' the service returns is not checked.
        Try
            cError_inner = ws_pt.ErtesitoEmailKuldese(cUniqueSID, drPt_t_cegadatok("Név"), drPt_t_cegadatok("Email"), cToEmail)
        Catch ex_inner As Exception
            cError_inner = ex_inner.Message
            If cError_inner <> "" Then
                HibaUz("Értesítő email küldése nem sikerült!", Nothing, False, False, False, "") 'ez amúgy nem belső server error hanem ha valami hiba van mondjuk egy email cím formai hibája.
            End If
        End Try

        'Az m_bizonylat_fej_tavszamla tábla frissítése
        SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej_tavszamla SET [Érvényes rekord]=FALSE WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1" &
                        "", False, -1, True, 60, -1, "", "id")
        ' The local record stores the recipient address actually used. It
        ' also sets a 7-day deadline.
        SQL.Sql2Execute("INSERT INTO pt_m_bizonylat_fej_tavszamla SET [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id &
                        ",[Távszámla címzett email]='" & SqlT(cToEmail, -1, -1) & "'" &
                        ",[SID]='" & SqlT(cUniqueSID, -1, -1) & "'" &
                        ",[Érvényes rekord]=TRUE" &
                        ", [Távszámla távnyomtatási határidő]='" & SQL.SqlDatum(Now.AddDays(7), False, False) & "'" &
                        ",[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") &
                        "", False, -1, True, 60, -1, "", "id")
        PGcon.Close()

        ' Returns True once the remote insert succeeded, even if the email failed.
        Return True
        Finally
            ' Finally closes the connection on every exit from the Try, including the Return False
            ' after a failed insert.
            PGcon.Close()
        End Try
    End Function

End Class
