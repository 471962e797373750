' Shared pt module routines for document discount lines, small lookups, a translation-dictionary
' upsert, Base64 and Rijndael decoding, and the activation-code data. On the activation path,
' XmlLekereseWbrolAktKodAlapjan writes the web reply to a fixed temp file and returns its path.
' TitkosXmlFajl2pt_x_modulok then decodes that file from Base64, parses the XML, copies company
' data into its ByRef arguments, stores the raw file in pt_fajltarolo under the key aktivalokod
' and deletes it. When it is given an empty code, the download routine first reprocesses that
' stored file to recover the code.
Imports System.IO
Imports System.Xml

Partial Module pt

    ''' <summary>
    ''' Both sums come from one aggregate row, which always exists. The discount is the negative
    ''' percentage of the net sum, e.g. a net of 10000 at 5 gives -500. The header must already have
    ''' at least one line, because the VAT data is copied from one of its lines.
    ''' </summary>
    Public Sub BizonylatvegehezEgyKedvezmenysorFelvitele(nPt_m_bizonylat_fej_id As Integer, nKedvezmenySzazaleka As Single)
        Dim a As DataTable = SQL.Sql2DataTable("SELECT SUM([Tétel nettó érték]) AS [SUM Tétel nettó érték], SUM([Tétel nettó érték KV]) AS [SUM Tétel nettó érték KV] FROM pt_v_m_bizonylat_tetel WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id, False, Nothing)
        Dim nTetelValue As Double = Convert.ToDouble(Sval(a.Rows(0)("SUM Tétel nettó érték"))) * (CDec(nKedvezmenySzazaleka) / 100) * -1
        Dim nTetelValueKV As Double = a.Rows(0)("SUM Tétel nettó érték KV") * (nKedvezmenySzazaleka / 100.0F) * -1


        Dim a2 As DataTable = SQL.Sql2DataTable("SELECT MAX([Sorrend]) FROM pt_m_bizonylat_tetel WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id, False, Nothing)
        ' The discount goes after the current last line, e.g. a maximum of 7 gives 8.
        Dim nSorrend As Integer = CInt(Sval(a2.Rows(0)(0)) + 1)
        a2.Dispose()

        ' LIMIT 1 without ORDER BY takes whichever line the database returns first. With mixed VAT
        ' rates, the copied rate is that line's rate.
        Dim a3 As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)

        ' Quantity is 1 and the unit price equals the net value, so gross and VAT are each derived
        ' from that amount and the copied rate. The statement is passed to Add2Transaction rather
        ' than run here. Trim drops the padding the format leaves, so 5 becomes Kedvezmény 5.00%,
        ' using the culture's decimal separator.
        SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_tetel SET [Sorrend]=" & SqlSzam(nSorrend, False) & ",[Forrás pt_t_raktarak_id]=0,[Kedvezmény szövege]='',[Kedvezmény százalék]=0,[Tétel megnevezés elsődleges]='Kedvezmény',[Tétel megnevezés másodlagos]='',[Mértékegység elsődleges]='',[Mértékegység másodlagos]='',[Egységsúly]=" & SqlSzam(0, False) & ",[Besorolási szám]='',[Vonalkód]='',[Cikkszám]='',[EDI kód]='',[Közvetített szolgáltatás]=FALSE,[ÁFA neve elsődleges]='',[ÁFA neve másodlagos]='',[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & ",[pt_t_tetel_id]=" & 0 & ",[Tétel megnevezés]='Kedvezmény " & Trim(Format(nKedvezmenySzazaleka, "### ### ### ##0.00")) & "%',[Mértékegység]='',[pt_t_mennyisegiegyseg_id]=0,[Mennyiség]=1,[Tétel nettó egységár]=" & SqlSzam(nTetelValue, False) & ",[Tétel bruttó egységár]=" & SqlSzam(Brutto(nTetelValue, a3.Rows(0)("ÁFA kulcs")), False) & ",[Tétel nettó érték]=" & SqlSzam(nTetelValue, False) & ",[Tétel ÁFA érték]=" & SqlSzam(Afa(nTetelValue, a3.Rows(0)("ÁFA kulcs")), False) & ",[Tétel bruttó érték]=" & SqlSzam(Brutto(nTetelValue, a3.Rows(0)("ÁFA kulcs")), False) _
          & ",[Megjegyzés]='',[pt_t_afakulcs_id]=" & a3.Rows(0)("pt_t_afakulcs_id") & "," _
          & "[ÁFA kulcs]=" & SqlSzam(a3.Rows(0)("ÁFA kulcs"), False) & "," _
          & "[ÁFA neve]='" & SqlT(a3.Rows(0)("ÁFA neve"), -1, -1) & "'", -1, -1, False, "id")


    End Sub
    ''' <summary>
    ''' The nine-digit random value from VeletlenSzam is returned as text. Nothing here checks it
    ''' against existing numbers.
    ''' </summary>
    Public Function TmpSorszam() As String
        TmpSorszam = VeletlenSzam(100000000, 999999999)
    End Function


    Public Function BizonylatTombokId2BizonylattipusId(nBizonylatTombokId As Integer) As Integer
        Dim a As DataTable = SQL.Sql2DataTable("SELECT pt_x_bizonylattipus_id FROM pt_t_bizonylat_tombok WHERE [id]=" & nBizonylatTombokId & " LIMIT 1", False, Nothing)
        ' Because of LIMIT 1, one row means found and zero rows lead to -1.
        If a.Rows.Count = 1 Then Return a.Rows(0)(0)
        Return -1
    End Function

    Public Sub SzotarDelete(cHUN As String)
        ' Removes every row whose HUN column equals the given text, not only the first.
        SQL.Sql2Execute("DELETE FROM pt_x_szotar WHERE [HUN]='" & SqlT(cHUN, -1, -1) & "'", False, -1, True, 60, -1, "", "id")
    End Sub

    Public Sub SzotarUpdate(cHUN As String, cENG As String, cGER As String, cITA As String, cROM As String, cSLK As String)
        ' Outside development mode, a call with all six texts blank does nothing. In development
        ' mode it goes on and can store an empty HUN entry.
        If Fejlesztes() = False And Trim(cHUN + cENG + cGER + cSLK + cROM + cITA) = "" Then Exit Sub

        Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_x_szotar WHERE [HUN]='" & SqlT(cHUN, -1, -1) & "' LIMIT 1", False, Nothing)
        If dt.Rows.Count = 0 Then
            SQL.Sql2Execute("INSERT INTO pt_x_szotar SET [HUN]='" & SqlT(cHUN, -1, -1) & "',[ENG]='" & SqlT(cENG, -1, -1) & "',[GER]='" & SqlT(cGER, -1, -1) & "',[SLK]='" & SqlT(cSLK, -1, -1) & "',[ROM]='" & SqlT(cROM, -1, -1) & "',[ITA]='" & SqlT(cITA, -1, -1) & "'", True, -1, False, 60, -1, "", "id")
        Else
            ' For an existing entry, each non-empty translation is written by its own UPDATE. An
            ' empty argument keeps the stored text, and HUN itself is never changed.
            If cENG <> "" Then SQL.Sql2Execute("UPDATE pt_x_szotar SET [ENG]='" & SqlT(cENG, -1, -1) & "' WHERE [HUN]='" & SqlT(cHUN, -1, -1) & "' ", False, -1, True, 60, -1, "", "id")
            If cGER <> "" Then SQL.Sql2Execute("UPDATE pt_x_szotar SET [GER]='" & SqlT(cGER, -1, -1) & "' WHERE [HUN]='" & SqlT(cHUN, -1, -1) & "' ", False, -1, True, 60, -1, "", "id")
            If cSLK <> "" Then SQL.Sql2Execute("UPDATE pt_x_szotar SET [SLK]='" & SqlT(cSLK, -1, -1) & "' WHERE [HUN]='" & SqlT(cHUN, -1, -1) & "' ", False, -1, True, 60, -1, "", "id")
            If cROM <> "" Then SQL.Sql2Execute("UPDATE pt_x_szotar SET [ROM]='" & SqlT(cROM, -1, -1) & "' WHERE [HUN]='" & SqlT(cHUN, -1, -1) & "' ", False, -1, True, 60, -1, "", "id")
            If cITA <> "" Then SQL.Sql2Execute("UPDATE pt_x_szotar SET [ITA]='" & SqlT(cITA, -1, -1) & "' WHERE [HUN]='" & SqlT(cHUN, -1, -1) & "' ", False, -1, True, 60, -1, "", "id")
        End If
    End Sub

    Public Function Decode(str As String) As Byte()
        Try
            ' Any invalid input, Nothing included, ends in the Catch and yields Nothing, which
            ' DecryptRJ256 turns into an empty string.
            Dim eRes As Byte() = Convert.FromBase64String(str)
            Return eRes
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    Public Function DecryptRJ256(ByVal cypher As Byte(), ByVal KeyString As String, ByVal IVString As String) As String

        If IsNothing(cypher) Then Return ""

        Dim plaintext As String = ""
        Dim enc As New System.Text.UTF8Encoding()
        ' Key and IV are the UTF-8 bytes of the strings. The IV must come to exactly 32 bytes to
        ' match the 256-bit block, and the key to 16, 24 or 32 bytes. Otherwise the assignment
        ' throws, and with no Catch here the exception reaches the caller.
        Dim key As Byte() = enc.GetBytes(KeyString)
        Dim iv As Byte() = enc.GetBytes(IVString)


        Using myRijndael As New System.Security.Cryptography.RijndaelManaged()
            Try
                myRijndael.Padding = System.Security.Cryptography.PaddingMode.PKCS7
                myRijndael.Mode = System.Security.Cryptography.CipherMode.CBC
                myRijndael.KeySize = 256
                myRijndael.BlockSize = 256
                myRijndael.Key = key
                myRijndael.IV = iv

                ' Create a decrytor to perform the stream transform.
                Dim memStream As New System.IO.MemoryStream(cypher)
                Using crypto As New System.Security.Cryptography.CryptoStream(memStream, myRijndael.CreateDecryptor(key, iv), System.Security.Cryptography.CryptoStreamMode.Read)
                    Using sReader As New System.IO.StreamReader(crypto)
                        ' Only the first line of the plaintext is returned. An empty plaintext
                        ' gives Nothing from ReadLine.
                        plaintext = sReader.ReadLine()
                    End Using
                End Using
            Finally
                myRijndael.Clear()
            End Try
        End Using
        Return plaintext
    End Function

    Public Function XmlLekereseWbrolAktKodAlapjan(cAktivaloKod As String, Optional lLehetRossz As Boolean = False) As String
        ' With no code given, the stored activation file is fetched from pt_fajltarolo and
        ' processed again. The code it saved is then read back from the Aktiválókód setting.
        If cAktivaloKod = "" Then
            Dim cAktFajlid As String = GetFile2Database(-1, "aktivalokod", "pt_fajltarolo", "Fájl tartalma", "Fájl mérete (bájt)")
            If cAktFajlid <> "" Then
                TitkosXmlFajl2pt_x_modulok(cAktFajlid)
                cAktivaloKod = RegRead_AB("Aktiválókód", "", True, 0)
            End If
            If cAktivaloKod = "" Then
                HibaUz("A XmlLekereseWbrolAktKodAlapjan függvényben a cAktivaloKod nem lehet üres!", Nothing, False, True, False, "")
                Return ""
            End If
        End If

        ' The file name is fixed, and any file left by an earlier run is removed first. A failed
        ' download then leaves nothing that could be mistaken for a new reply.
        Dim cFajlnev As String = Path.GetTempPath() & "zaldavik_most_aktivalokod.txt"

        If File.Exists(cFajlnev) Then File.Delete(cFajlnev)

        Dim cUrl As String
        If Fejlesztes() = True Then
            cUrl = "https://licensz.example/download/telepito.php?v=2&aktivalokod=" & cAktivaloKod
        Else
            cUrl = "https://licensz.example/download/telepito.php?v=2&aktivalokod=" & cAktivaloKod
        End If

        Dim cXmlContent As String = ""
        Try
            Dim oRequest As Net.HttpWebRequest = Net.WebRequest.Create(cUrl)
            ' Timeout covers getting the response and ReadWriteTimeout covers each read of the
            ' body, both 5 seconds.
            oRequest.Timeout = 5000
            oRequest.ReadWriteTimeout = 5000
            Using oResponse As Net.HttpWebResponse = oRequest.GetResponse()
                ' GetResponse already throws for error status codes, so this branch only sees
                ' other non-200 replies. It returns an empty string without a message.
                If oResponse.StatusCode = Net.HttpStatusCode.OK Then
                    Using reader As StreamReader = New StreamReader(oResponse.GetResponseStream)
                        cXmlContent = reader.ReadToEnd
                    End Using
                Else
                    Return ""
                End If
            End Using
        Catch ex As Exception
            If lLehetRossz = False Then HibaUz("Webes lekérés sikertelen: " & ex.Message, ex, False, False, False, "")
            Return ""
        End Try

        Try
            File.WriteAllText(cFajlnev, cXmlContent)
        Catch ex As Exception
            HibaUz("Fájl létrehozás sikertelen.", ex, False, False, False, "")
            Return ""
        End Try

        Return cFajlnev
    End Function

    Public Function TitkosXmlFajl2pt_x_modulok(cAktivaloKodFajlNeve As String, Optional ByRef cNev As String = "", Optional ByRef cAdoszam As String = "", Optional ByRef cSzekhelyhelyseg As String = "", Optional ByRef cSzekhelyIranyitoszam As String = "", Optional ByRef cSzekhelyCim As String = "", Optional ByRef cSzekhelyOrszag As String = "") As Boolean
        TitkosXmlFajl2pt_x_modulok = False

        Dim cAktivaloKod As String = ""
        Dim cXmlFileContents As String

        ' The file must hold Base64 of UTF-8 XML. A missing file or invalid Base64 throws here and
        ' is not caught in this function.
        cXmlFileContents = File.ReadAllText(cAktivaloKodFajlNeve)

        Dim cXml As String = Text.Encoding.UTF8.GetString(Convert.FromBase64String(cXmlFileContents))

        ' A reply beginning with HIBA is an error text. The function returns False and leaves the
        ' downloaded file in place.
        If Mid(cXml, 1, 4) = "HIBA" Then
            HibaUz("A termék licensz adatainak lekérése sikertelen. " & cXml, Nothing, True, False, False, "")
            Exit Function
        End If

        ' The decoded XML goes to a second file with .xml appended to the full name, e.g.
        ' name.txt.xml.
        Dim cAktivaloTmpFajlNev As String = cAktivaloKodFajlNeve & ".xml"

        If File.Exists(cAktivaloTmpFajlNev) Then File.Delete(cAktivaloTmpFajlNev)

        File.WriteAllText(cAktivaloTmpFajlNev, cXml, Text.Encoding.UTF8)

        Dim oXmlDocument As New System.Xml.XmlDocument
        oXmlDocument.XmlResolver = Nothing

        Try
            oXmlDocument.Load(cAktivaloTmpFajlNev)
        Catch ex As Exception
            ' On a parse error the XML text is shown, the .xml file is removed and False is
            ' returned, while the Base64 file stays.
            HibaUz("XML feldolgozás közben hiba történt, " & cAktivaloTmpFajlNev & " tartalma:" & vbCrLf & File.ReadAllText(cAktivaloTmpFajlNev), ex, False, True, False, "")
            File.Delete(cAktivaloTmpFajlNev)
            Exit Function
        End Try

        Dim oNodeList_adatok As XmlNodeList = oXmlDocument.SelectNodes("adatok")
        Dim i As Integer
        Dim oNode_adatok As XmlNode
        For i = 0 To oNodeList_adatok.Count - 1
            oNode_adatok = oNodeList_adatok.Item(i)
            Select Case oNode_adatok.ChildNodes.Item(i).Name
                Case "aktivalokod"
                    cAktivaloKod = oNode_adatok.ChildNodes.Item(i).InnerText
            End Select
        Next

        Dim ModulAdatok As ModulAdat() = Nothing

        oNodeList_adatok = oXmlDocument.SelectNodes("adatok/modulok/modul")
        Dim j As Integer
        Dim cChildNodeName As String
        For i = 0 To oNodeList_adatok.Count - 1
            oNode_adatok = oNodeList_adatok.Item(i)

            ' The array grows by one element per modul node, and the fields below are filled into
            ' that last element. Unknown child names are ignored.
            If IsNothing(ModulAdatok) Then
                ReDim ModulAdatok(0)
            Else
                ReDim Preserve ModulAdatok(UBound(ModulAdatok) + 1)
            End If

            For j = 0 To oNode_adatok.ChildNodes.Count - 1
                cChildNodeName = oNode_adatok.ChildNodes.Item(j).Name
                Select Case cChildNodeName
                    Case "Neve"
                        ModulAdatok(UBound(ModulAdatok)).cNeve = oNode_adatok.ChildNodes.Item(j).InnerText
                    Case "id"
                        ModulAdatok(UBound(ModulAdatok)).id = oNode_adatok.ChildNodes.Item(j).InnerText
                    Case "Kelt"
                        ' The day text gets a midnight time appended before it is assigned.
                        ModulAdatok(UBound(ModulAdatok)).dVasarlasDatuma = oNode_adatok.ChildNodes.Item(j).InnerText & " 00:00:00"
                    Case "Licensz_lejar"
                        ModulAdatok(UBound(ModulAdatok)).dLicenszLejar = oNode_adatok.ChildNodes.Item(j).InnerText & " 00:00:00"
                End Select
            Next
        Next

        'itt a feldolgozatlan cégadatokat olvasom be
        oNodeList_adatok = oXmlDocument.SelectNodes("adatok/cegadatok")
        ' Each known child overwrites the matching ByRef argument, so with several cegadatok nodes
        ' the last one wins. A missing child leaves the caller's value as passed.
        For i = 0 To oNodeList_adatok.Count - 1
            oNode_adatok = oNodeList_adatok.Item(i)
            For j = 0 To oNode_adatok.ChildNodes.Count - 1
                cChildNodeName = oNode_adatok.ChildNodes.Item(j).Name
                Select Case cChildNodeName
                    Case "nev"
                        cNev = oNode_adatok.ChildNodes.Item(j).InnerText
                    Case "adoszam"
                        cAdoszam = oNode_adatok.ChildNodes.Item(j).InnerText
                    Case "szekhelyhelyseg"
                        cSzekhelyhelyseg = oNode_adatok.ChildNodes.Item(j).InnerText
                    Case "szekhelyiranyitoszam"
                        cSzekhelyIranyitoszam = oNode_adatok.ChildNodes.Item(j).InnerText
                    Case "szekhelycim"
                        cSzekhelyCim = oNode_adatok.ChildNodes.Item(j).InnerText
                    Case "szekhelyorszag"
                        cSzekhelyOrszag = oNode_adatok.ChildNodes.Item(j).InnerText
                End Select
            Next
        Next

        ' The Base64 file is stored under the key aktivalokod, the same key
        ' XmlLekereseWbrolAktKodAlapjan reads when it is called with an empty code.
        SaveFile2Database(cAktivaloKodFajlNeve, -1, "aktivalokod", "pt_fajltarolo", 0, 0, "Fájl tartalma", "Fájl mérete (bájt)", "Fájl neve", "")

        File.Delete(cAktivaloKodFajlNeve)

        If cAktivaloKod <> "" Then

        End If

        TitkosXml2Tabla(True, False)

        Return True
    End Function


End Module
