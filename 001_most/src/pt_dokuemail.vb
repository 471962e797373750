''' <summary>
''' Iktatott dokumentumok és bizonylatok küldése emailben, a beállított SMTP kiszolgálón keresztül.
''' </summary>
Module pt_dokuemail

    ''' <summary>
    ''' Azonnali küldés (cls_Mailer); True, ha sikerült.
    ''' </summary>
    Public Function EmailKuldes(aCimzett() As String, cTargy As String, cSzoveg As String, aMasolat() As String, aCsatolmanyok() As String) As Boolean
        ' Any runtime error, including one raised inside the mailer, jumps to hiba. There the
        ' message is shown and False is returned, so no exception reaches the caller.
        On Error GoTo hiba
        Dim m As New cls_Mailer(aCimzett, cTargy, cSzoveg, "", "", "", "", 0, False, aCsatolmanyok, aMasolat)
        Return m.Kuldes()
hiba:
        HibaUz("Email küldése NEM sikerült!", Err.GetException, False, False, False, "")
        Return False
    End Function

    ''' <summary>
    ''' Értesítő email egy iktatott dokumentumról (iktatókönyv, sorszám, tárgy, határidő, cMegjegyzes).
    ''' Üres cCimzett esetén azoknak a felhasználóknak megy, akiknél a dokumentum elintézésre vár.
    ''' </summary>
    ''' <param name="aCsatolmanyok">További csatolandó fájlok (lehet Nothing).</param>
    ''' <param name="lFajlokCsatolasa">A dokumentumhoz csatolt fájlok is mennek.</param>
    ''' <param name="lMasolatAKuldonek">A küldő felhasználó másolatot kap.</param>
    Public Sub EgyDokumentumKuldeseEmailben(nPt_doku_iktatas_id As Integer, cCimzett As String, aCsatolmanyok() As String, lFajlokCsatolasa As Boolean, lMasolatAKuldonek As Boolean, cMegjegyzes As String)
        ' Errors below, including both Err.Raise checks, end at hiba with a message. The caller
        ' gets no result flag.
        On Error GoTo hiba
        Dim aCimzett As New List(Of String)
        ' An explicit address takes priority and becomes the only recipient.
        If Strim(cCimzett) <> "" Then
            aCimzett.Add(Strim(cCimzett))
        Else
            ' Otherwise the recipients are the users who received the document and have not marked
            ' it as done or handed it on. Users without an email address are filtered out, and
            ' DISTINCT collapses repeated addresses into one.
            Dim dtC As DataTable = SQL.Sql2DataTableP("SELECT DISTINCT f.[Email] FROM pt_doku_iktatas_kaptak k LEFT JOIN pt_v_t_felhasznalo f ON f.[id]=k.[pt_t_felhasznalo_id] WHERE k.[pt_doku_iktatas_id]=? AND k.[Elintézve vagy átadva]=FALSE AND COALESCE(f.[Email],'')<>''", {nPt_doku_iktatas_id}, False)
            For Each r As DataRow In dtC.Rows
                aCimzett.Add(Strim(r("Email")))
            Next
        End If
        ' With no address at all, nothing is sent and the error message is shown.
        If aCimzett.Count = 0 Then Err.Raise(1, , "A dokumentum címzettjének nincs email címe.")

        Dim dt As DataTable = SQL.Sql2DataTableP("SELECT d.[Sorszám],d.[Tárgy],d.[Iktatás dátuma],d.[Elintézés határideje],i.[Iktatókönyv neve] FROM pt_doku_iktatas d LEFT JOIN pt_t_doku_iktatokonyv i ON i.[id]=d.[pt_t_doku_iktatokonyv_id] WHERE d.[id]=? LIMIT 1", {nPt_doku_iktatas_id}, False)
        If dt.Rows.Count = 0 Then Err.Raise(1, , "Nincs ilyen iktatott dokumentum: " & nPt_doku_iktatas_id)
        Dim d As DataRow = dt.Rows(0)
        Dim cTargy As String = "Iktatott dokumentum: " & Strim(d("Iktatókönyv neve")) & " " & Strim(d("Sorszám")) & " - " & Strim(d("Tárgy"))
        ' The caller's note comes first, followed by two blank lines and the fields. A NULL date
        ' becomes empty text, so Format is never called on DBNull.
        Dim cSzoveg As String = cMegjegyzes & vbCrLf & vbCrLf &
            "Iktatókönyv: " & Strim(d("Iktatókönyv neve")) & vbCrLf &
            "Sorszám: " & Strim(d("Sorszám")) & vbCrLf &
            "Tárgy: " & Strim(d("Tárgy")) & vbCrLf &
            "Iktatás dátuma: " & If(IsDBNull(d("Iktatás dátuma")), "", Format(d("Iktatás dátuma"), cDatumFormat)) & vbCrLf &
            "Elintézés határideje: " & If(IsDBNull(d("Elintézés határideje")), "", Format(d("Elintézés határideje"), cDatumFormat)) & vbCrLf & vbCrLf &
            "Küldte: " & Strim(dtPt_v_t_felhasznalo.Rows(0)("Név"))

        Dim aFajlok As New List(Of String)
        ' The caller's extra files come first, then the stored files in id order.
        If Not IsNothing(aCsatolmanyok) Then aFajlok.AddRange(aCsatolmanyok)
        If lFajlokCsatolasa Then
            ' Stored files are matched by a name prefix. For example, id 42 gives the pattern
            ' "D_00000042_%". The value GetFile2Database returns for each match is added to the
            ' attachment list.
            Dim dtF As DataTable = SQL.Sql2DataTableP("SELECT [id] FROM pt_fajltarolo WHERE [Megnevezés] LIKE ? ORDER BY [id]", {"D_" & Format(nPt_doku_iktatas_id, "00000000") & "_%"}, False)
            For Each r As DataRow In dtF.Rows
                aFajlok.Add(GetFile2Database(r("id")))
            Next
        End If

        Dim aMasolat() As String = Nothing
        ' The copy goes to the address in the first row of dtPt_v_t_felhasznalo. It is sent only
        ' when a copy was requested and that address is not blank.
        If lMasolatAKuldonek AndAlso Strim(dtPt_v_t_felhasznalo.Rows(0)("Email")) <> "" Then aMasolat = {Strim(dtPt_v_t_felhasznalo.Rows(0)("Email"))}

        ' An empty list is passed as Nothing. A send failure is reported inside EmailKuldes, and
        ' its result is ignored here.
        EmailKuldes(aCimzett.ToArray, cTargy, cSzoveg, aMasolat, If(aFajlok.Count = 0, Nothing, aFajlok.ToArray))
        ' This exit keeps the success path from falling through into hiba.
        Exit Sub
hiba:
        HibaUz("A dokumentum emailben küldése nem sikerült.", Err.GetException, False, False, False, "")
    End Sub

End Module
