' Normalises bracket-style SQL text and seeds a sample company record. SqlForm lowercases [ID],
' prepends a last-modified timestamp to pt_t_tetel updates that lack one, and hands INSERT ... SET
' statements to SqlInsertIntoSeAtalakito. It then drops LIMIT 1 from UPDATE and DELETE statements
' and rewrites the bracket and brace quoting. CegadatokFeltoltesePeldaKftvel fills a field array,
' inserts it into pt_t_cegadatok, and then stores a logo file for that record.
Partial Public Class cls_sql
    Public Function SqlForm(ByVal cSQL As String) As String

        cSQL = Replace(cSQL, "[ID]", "[id]")
        If UCase(pt.SLeft(cSQL, 22)) = "UPDATE PT_T_TETEL SET " Then
            If InStr(cSQL, "Utolsó módosítás időpontja") = 0 Then
                ' The prefix is 22 characters long, so Mid from position 22 keeps its trailing
                ' space, which gives "...NOW(), col=...".
                cSQL = Mid(cSQL, 22)
                cSQL = "UPDATE pt_t_tetel SET [Utolsó módosítás időpontja]=NOW()," & cSQL
            End If
        End If
        'A mezőnevek, értékek és táblanév kulcsszavas kezelése:
        '---------------------------
        If UCase(Mid(cSQL, 1, 12)) = "INSERT INTO " And
           InStr(cSQL, " TEMPORARY ") = 0 Then
            ' Only the SET form of INSERT is rewritten here; a VALUES-form insert passes through
            ' unchanged.
            If InStr(cSQL, " SET ") > 0 Then                 'Ez feltételezhetően INSERT INTO
                cSQL = SqlInsertIntoSeAtalakito(cSQL)
            End If
        End If
        If UCase(Mid(cSQL, 1, 7)) = "UPDATE " Then cSQL = Replace(cSQL, "LIMIT 1", "")
        If UCase(Mid(cSQL, 1, 7)) = "DELETE " Then cSQL = Replace(cSQL, "LIMIT 1", "")
        ' Square brackets become double-quoted identifiers before braces become square brackets,
        ' so "{1}" survives as "[1]" while "[Név]" becomes "\"Név\"".
        cSQL = Replace(cSQL, "[", """")
        cSQL = Replace(cSQL, "]", """")
        cSQL = Replace(cSQL, "{", "[")
        cSQL = Replace(cSQL, "}", "]")
        Return cSQL
    End Function

    Sub CegadatokFeltoltesePeldaKftvel()
        Dim FM(100) As SqlMezoEsErtek
        SqlMezoEsErtek_reset(FM)
        FM(0).SqlMezoNeve = "Név" : FM(0).SqlMezoErteke = "Példa Kft."
        FM(1).SqlMezoNeve = "Adószám" : FM(1).SqlMezoErteke = "11111111-1-11"
        FM(2).SqlMezoNeve = "Adószám közösségi" : FM(2).SqlMezoErteke = "HU11111111"
        FM(3).SqlMezoNeve = "Székhely helység" : FM(3).SqlMezoErteke = "Nincsváros"
        FM(4).SqlMezoNeve = "Székhely irányítószám" : FM(4).SqlMezoErteke = "1111"
        FM(5).SqlMezoNeve = "Székhely ország" : FM(5).SqlMezoErteke = "Nincsország"
        ' Slots are addressed by index, so filling 8 before 6 and 7 does not change the insert.
        FM(8).SqlMezoNeve = "EV nyilvántartási szám" : FM(8).SqlMezoErteke = ""
        FM(6).SqlMezoNeve = "Cégjegyzék szám" : FM(6).SqlMezoErteke = "Cg.11111111"
        FM(7).SqlMezoNeve = "Székhely cím" : FM(7).SqlMezoErteke = "Nincs utca 1."

        SqlInsert("pt_t_cegadatok", FM, False, -1, True)
        'Cég logójának feltöltése (ha létezik a fájl):
        pt.SaveFile2Database("peldakft_logo.png", 1, "", "pt_t_cegadatok", 0, 0, "Fájl tartalma", "Fájl mérete (bájt)", "Fájl neve", "")
    End Sub

End Class
