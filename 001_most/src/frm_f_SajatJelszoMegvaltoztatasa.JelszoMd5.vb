Partial Public Class frm_f_SajatJelszoMegvaltoztatasa

    ''' <summary>
    ''' A felhasználók [Jelszó MD5] mezőjének frissítése a (titkosítva tárolt) jelszóból; a túra
    ''' belépés ezzel hasonlít, ezért előtte is frissíti, bárhol kapott jelszót a felhasználó.
    ''' </summary>
    Friend Shared Sub Jelszavak2Md5()
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [id],[Jelszó] FROM pt_t_felhasznalo", False, Nothing)
        For Each r As DataRow In dt.Rows
            SQL.Sql2ExecuteP("UPDATE pt_t_felhasznalo SET [Jelszó MD5]=? WHERE [id]=?", {Strim(Str2MD5(DecryptData(Strim(r("Jelszó"), "", False)))), r("id")}, False, -1, True, 60, -1, "", "id")
        Next
    End Sub

End Class
