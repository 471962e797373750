' Copies item stock quantities from this program into the web shop's MySQL database. The two
' arrays are paired by index, so aMennyiseg(i) is the quantity for item aPt_t_tetel_id(i). Each
' item's article number is looked up locally and used as the key of an upsert into most_keszlet.
' Errors are shown through HibaUz and are not passed on to the caller.
Imports MySql.Data.MySqlClient

''' <summary>
''' A PRITEFEN webáruház MySQL adatbázisa (elérés: frm_PRITEFEN_RendelesekOlvasasaMySqlbol_MySqlSetup_Adatlap).
''' </summary>
Module pt_pritefen

    ''' <summary>
    ''' Tételek készletének átadása a webáruháznak: a most_keszlet táblában cikkszámonként a mennyiség
    ''' és a módosítás ideje (a tábla, ha még nincs, létrejön).
    ''' </summary>
    Public Sub KeszletSzinkron(aPt_t_tetel_id() As Integer, aMennyiseg() As Integer)
        On Error GoTo hiba
        Dim b As New MySqlConnectionStringBuilder
        b.Server = RegRead_AB("txt_PRITEFEN_MySql_Szerver", "", True, 0)
        ' If no port is stored, 3306 is passed to RegRead_AB as the default.
        b.Port = CUInt(Sval(RegRead_AB("nud_PRITEFEN_MySql_Port", "3306", True, 0)))
        b.Database = RegRead_AB("txt_PRITEFEN_MySql_Adatbazis", "", True, 0)
        b.UserID = RegRead_AB("txt_PRITEFEN_MySql_Felhasznalo", "", True, 0)
        b.Password = RegRead_AB("txt_PRITEFEN_MySql_Jelszo", "", True, 0)
        b.CharacterSet = "utf8mb4"
        ' With no server set, this jumps to hiba before any connection is tried.
        If b.Server = "" Then Err.Raise(1, , "A PRITEFEN webáruház MySQL elérése nincs beállítva.")
        Using con As New MySqlConnection(b.ConnectionString)
            con.Open()
            ' The table is created when it is missing, so the first sync also works on an empty
            ' shop database. The cikkszam primary key is what lets the upsert below find the
            ' existing row.
            Using cmd As New MySqlCommand("CREATE TABLE IF NOT EXISTS most_keszlet (cikkszam VARCHAR(50) NOT NULL PRIMARY KEY, mennyiseg INT NOT NULL, modositva DATETIME NOT NULL)", con)
                cmd.ExecuteNonQuery()
            End Using
            ' aMennyiseg needs at least as many elements as aPt_t_tetel_id.
            For i As Integer = 0 To UBound(aPt_t_tetel_id)
                Dim dt As DataTable = SQL.Sql2DataTableP("SELECT [Cikkszám] FROM pt_t_tetel WHERE [id]=? LIMIT 1", {aPt_t_tetel_id(i)}, False)
                ' Items that are not found, or that have a blank article number, are skipped
                ' without any message.
                If dt.Rows.Count = 0 OrElse Strim(dt.Rows(0)(0)) = "" Then Continue For
                Using cmd As New MySqlCommand("INSERT INTO most_keszlet (cikkszam, mennyiseg, modositva) VALUES (@cikkszam, @mennyiseg, NOW()) ON DUPLICATE KEY UPDATE mennyiseg=@mennyiseg, modositva=NOW()", con)
                    cmd.Parameters.AddWithValue("@cikkszam", Strim(dt.Rows(0)(0)))
                    ' Negative stock is sent as 0, for example -3 becomes 0.
                    cmd.Parameters.AddWithValue("@mennyiseg", Math.Max(aMennyiseg(i), 0))
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        Exit Sub
hiba:
        HibaUz("A PRITEFEN webáruház készletének frissítése nem sikerült.", Err.GetException, False, False, False, "")
    End Sub

End Module
