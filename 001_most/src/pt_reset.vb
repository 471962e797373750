''' <summary>
''' Makes sure a login named Rendszergazda exists. If a case-insensitive lookup finds none, it
''' inserts that user as active with an encrypted default password and an empty name.
''' </summary>
Module pt_reset
    Sub pt_felhasznalo_RendszergazdaLetrehozasaHaNincs()
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_felhasznalo WHERE [Bejelentkező név] ILIKE '" & pt.SqlT("Rendszergazda", -1, -1) & "' LIMIT 1", False, Nothing)
        If dt.Rows.Count = 0 Then
            pt.SQL.Sql2Execute("INSERT INTO pt_t_felhasznalo SET [Bejelentkező név]='Rendszergazda',[Jelszó]='" & pt.EncryptData("1234") & "',[Név]='',[Aktív]=TRUE", False, -1, True, 60, -1, "", "id")
        End If
    End Sub
End Module
