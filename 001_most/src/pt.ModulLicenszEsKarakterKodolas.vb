' Keeps the licensed-module table and the cached company-data row in step, and answers whether a
' given module may be used. TitkosXml2Tabla decodes a Base64 activation file stored in the
' database into XML. It then upserts the listed modules into pt_x_modulok in one transaction and
' deletes rows no longer listed. VanIlyenModul reads the unexpired module IDs from that table once
' and caches them for the rest of the process. drPt_t_cegadatok_ini fills the shared
' drPt_t_cegadatok row and the lDemo flag, which the licence checks depend on. The remaining
' routines are text-encoding helpers and date floors that return the later of one year ago and the
' newest stored document date.
Imports System.Xml
Imports System.Text

Partial Module pt

    ''' <summary>
    ''' Module IDs that VanIlyenModul special-cases before it consults the licence table. They are
    ''' compared against pt_most_modulok_ID values.
    ''' </summary>
    Public Const nModul_Tura As Integer = 41
    Public Const nModul_SmsKuldo As Integer = 57
    Public Const nModul_Ugyfelhivo As Integer = 65
    Public Const nModul_Adatbazistarhely As Integer = 1000

    ''' <summary>
    ''' Set by drPt_t_cegadatok_ini from the company row. It falls back to "HUF" when the column
    ''' does not exist.
    ''' </summary>
    Public cKonyvvezetesPenznem As String



    ''' <summary>
    ''' Reloads the module list only when forced or when pt_x_modulok is empty. If no activation
    ''' file is stored, the routine switches to demo mode and returns without touching the table.
    ''' </summary>
    Public Sub TitkosXml2Tabla(Optional lMindenkeppenTegyeAt As Boolean = False, Optional lKerjeLeWebrolUjra As Boolean = False)

        Dim db As Integer
        Dim dt As DataTable
        Dim i As Int32
        Dim j As Int32


        If Not lMindenkeppenTegyeAt Then
            dt = SQL.Sql2DataTable("SELECT * FROM pt_x_modulok")
            If dt.Rows.Count = 0 Then lMindenkeppenTegyeAt = True
        End If

        If lMindenkeppenTegyeAt Then
            Dim cTmpFile As String
            Dim cFormazott_Xml_Txt As String

            ' Asks for the stored activation file and receives a local file path, or an empty
            ' string when there is none.
            Dim cFile As String = GetFile2Database(-1, "aktivalokod", "pt_fajltarolo", "Fájl tartalma", "Fájl mérete (bájt)")
            If cFile = "" Then
                lDemo = True
                Return
            End If
            Dim cXml_Txt_Base64 As String = IO.File.ReadAllText(cFile)
            ' The file holds Base64 text whose decoded bytes are UTF-8 XML. Invalid Base64 throws
            ' here, before any error message can be shown.
            cFormazott_Xml_Txt = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(cXml_Txt_Base64))

            ' The decoded XML is written next to the source file with an extra .xml extension, and
            ' XmlDocument loads it from there. Any leftover copy is deleted first.
            cTmpFile = cFile & ".xml"
            If IO.File.Exists(cTmpFile) Then IO.File.Delete(cTmpFile)
            IO.File.WriteAllText(cTmpFile, cFormazott_Xml_Txt, System.Text.Encoding.UTF8)


            Dim oXmlDoc As New XmlDocument
            Try
                oXmlDoc.Load(cTmpFile)
            Catch ex As Exception
                HibaUz("Sérült vagy érvénytelen termék aktiválás. Az XML fájl nem értelmezhető." & vbCrLf & vbCrLf & cFormazott_Xml_Txt & vbCrLf, ex, True)
            End Try

            ' db is reused below as an out-value of the UPDATE call.
            db = 0
            Dim oNodek As XmlNodeList
            Dim oNode As XmlNode
            oNodek = oXmlDoc.SelectNodes("adatok/modulok/modul")
            Dim oMa As ModulAdat

            ' Every UPDATE, INSERT and DELETE below is queued in this one transaction, so
            ' EndTransaction applies them together.
            SQL.BeginTransaction("Elérhető modulok adatainak feltöltése.")


            For i = 0 To oNodek.Count - 1
                oNode = oNodek.Item(i)
                ' Only name, description and id are reset for each node. The two dates are not
                ' reset, so a node that lacks Kelt or Licensz_lejar keeps the previous node's
                ' dates.
                oMa.cNeve = ""
                oMa.cLeiras = ""
                oMa.id = 0

                For j = 0 To oNode.ChildNodes.Count - 1
                    Select Case oNode.ChildNodes.Item(j).Name
                        Case "Neve"
                            oMa.cNeve = oNode.ChildNodes.Item(j).InnerText
                        Case "id"
                            ' The id text is converted implicitly to a number. Non-numeric text
                            ' throws here.
                            oMa.id = oNode.ChildNodes.Item(j).InnerText
                        Case "Kelt"
                            Try
                                oMa.dVasarlasDatuma = CDate(oNode.ChildNodes.Item(j).InnerText & " 00:00:00")
                            Catch ex As Exception
                                pt_MsgBox.MsgBox("A modul Kelt dátuma érvénytelen: " & oMa.cNeve, MsgBoxStyle.Exclamation)
                                ' An unparsable purchase date becomes one year before now, after a
                                ' warning. An unparsable Licensz_lejar has no handler and throws.
                                oMa.dVasarlasDatuma = DateAdd(DateInterval.Year, -1, Now)
                            End Try
                        Case "Licensz_lejar"
                            oMa.dLicenszLejar = CDate(oNode.ChildNodes.Item(j).InnerText & " 00:00:00")

                        Case "Leirasa"
                            oMa.cLeiras = oNode.ChildNodes.Item(j).InnerText
                    End Select
                Next
                ' Only IDs below 5000 are written to the table.
                If oMa.id < 5000 Then

                    If True Or RegRead_AB("Modulok utolsó frissítésének dátuma") & "" <> Format(Now, cDatumFormat) Then
                        ' db is set to -1 before the UPDATE. The INSERT runs only when the UPDATE
                        ' call leaves db at 0, which gives an update-or-insert keyed on the module
                        ' ID.
                        db = -1
                        Dim dtModulok As DataTable
                        dtModulok = SQL.Sql2DataTable("SELECT * FROM pt_x_modulok WHERE [pt_most_modulok_ID]=" & oMa.id & " AND [Licensz lejár]='" & SQL.SqlDatum(oMa.dLicenszLejar) & "' LIMIT 1")
                        SQL.Add2Transaction("UPDATE pt_x_modulok SET [Modul neve]='" & SqlT(oMa.cNeve) & "',[Modul leírása]='" & SqlT(oMa.cLeiras) & "',[Licensz lejár]='" & SQL.SqlDatum(oMa.dLicenszLejar) & "',[Vásárlás dátuma]='" & SQL.SqlDatum(oMa.dVasarlasDatuma) & "' WHERE [pt_most_modulok_ID]=" & oMa.id, , db, False, "id")
                        If db = 0 Then SQL.Add2Transaction("INSERT INTO pt_x_modulok SET [pt_most_modulok_ID]=" & oMa.id & ",[Modul neve]='" & SqlT(oMa.cNeve) & "',[Modul leírása]='" & SqlT(oMa.cLeiras) & "',[Licensz lejár]='" & SQL.SqlDatum(oMa.dLicenszLejar) & "',[Vásárlás dátuma]='" & SQL.SqlDatum(oMa.dVasarlasDatuma) & "'", , , False, "id")

                    End If
                End If
            Next

            'töröljük azokat a modulokat, amelyek Web-ről nem érkeztek le.
            Dim dt2 As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_x_modulok ")
            ' Deletion pass: a table row survives only if some XML module has the same ID. Because
            ' any node whose first child yields ID 0 also matches, one such node keeps every row.
            Dim lTalalt As Boolean
            For j = 0 To dt2.Rows.Count - 1
                lTalalt = False
                For i = 0 To oNodek.Count - 1
                    oNode = oNodek.Item(i)
                    ' The ID is taken from the first child's raw XML with non-digit characters
                    ' stripped. This relies on id being the first child element of each module.
                    Dim nModulID As Int32 = Convert.ToInt32(Sval(CsakszamMaradhat(oNode.ChildNodes.Item(0).OuterXml, nModul_SzamlazoProgram)))
                    If dt2.Rows(j)("pt_most_modulok_ID") = nModulID Or nModulID = 0 Then
                        lTalalt = True
                        Exit For
                    End If
                Next
                If Not lTalalt Then
                    SQL.Add2Transaction("DELETE FROM pt_x_modulok WHERE [id]=" & dt2.Rows(j)("id"), , , False, "id")
                End If
            Next

            SQL.EndTransaction()

            ' Records today's date after the transaction has ended, using the same key the update
            ' check reads.
            RegWrite_AB("Modulok utolsó frissítésének dátuma", Format(Now, cDatumFormat))


        End If
    End Sub

    ''' <summary>
    ''' Opens the web order page in the default browser. Outside demo mode the stored activation
    ''' code is added as a query parameter.
    ''' </summary>
    Public Sub WebesPtMegrendelesFeladasa()
        Dim cLink As String
        Dim cAktivalokod As String = ""

        If lDemo Then
            cLink = "https://vendor.example/?q=megrendeles"
        Else
            cAktivalokod = RegRead_AB("Aktiválókód")
            cLink = "https://vendor.example/?q=megrendeles&aktivalokod=" & cAktivalokod
        End If


        ' Monón (6.8) a Process.Start webcímmel akkor sem nyit böngészőt, ha van xdg-open: Linuxon az nyitja meg.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & cLink & """") Else Process.Start(cLink)

    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and the first match decides. The order is: company tax-number
    ''' overrides, per-company exceptions for two modules, demo-mode rules, and finally the cached
    ''' list of unexpired licences.
    ''' </summary>
    Public Function VanIlyenModul(nPt_most_modulok_ID As Integer, Optional lWebOldalAjanlasaOlvasashoz As Boolean = False) As Boolean

        ' This check is skipped when the company row has not been loaded yet, because loading
        ' happens only further down. When the tax-number prefix matches, both branches return True
        ' for any module.
        If Not IsNothing(drPt_t_cegadatok) Then
            If SLeft(drPt_t_cegadatok("Adószám"), 8) = "14226348" Then
                If Snow() <= #8/6/2026# Then
                    If nPt_most_modulok_ID = nModul_SzamlazoProgram Or nPt_most_modulok_ID = nModul_HalozatiEsBejelentkezteto Or nPt_most_modulok_ID = nModul_Adatbazistarhely Then Return True
                End If
                Return True
            End If
        End If

        If nPt_most_modulok_ID = nModul_Ugyfelhivo Then
            If Fejlesztes() Or CegNorveLin() Then Return True
        End If

        If nPt_most_modulok_ID = nModul_SmsKuldo Then
            If CegObnoVik() Then Return True
        End If


        ' Every check from here on needs the company row, so it is loaded on demand.
        If IsNothing(drPt_t_cegadatok) Then
            drPt_t_cegadatok_ini()
        End If

        If nPt_most_modulok_ID = nModul_Tura Then
            If SLeft(drPt_t_cegadatok("Adószám"), 8) = "23646098" Then
                Return True
            End If
        End If


        ' A fixed placeholder tax number marks demo mode. This recomputes the shared lDemo flag on
        ' every call.
        If UA(drPt_t_cegadatok("Adószám")) = "11111111-1-11" Then
            lDemo = True
        Else
            lDemo = False
        End If

        If lDemo And nPt_most_modulok_ID = 60 Then
            If Fejlesztes() Then
                Return True
            Else
                Return False
            End If
        End If

        If lDemo Then
            ' In demo mode each module is switched by a stored flag named DEMO_MODUL_BEKI_
            ' followed by the module ID. A missing flag defaults to "0", which means not
            ' available.
            If RegRead_AB("DEMO_MODUL_BEKI_" & nPt_most_modulok_ID, "0") = "0" Then
                Return False
            Else
                Return True
            End If
        End If

        ' Static cache filled on the first non-demo call only. Licence changes made later in the
        ' same process, for example by TitkosXml2Tabla, are not seen here.
        Static PTMODULOK() As Integer
        If IsNothing(PTMODULOK) Then
            Dim dtModulok As DataTable = Nothing
            dtModulok = SQL.Sql2DataTable("SELECT DISTINCT [pt_most_modulok_ID] FROM pt_x_modulok WHERE [Licensz lejár]>=NOW() ORDER BY [pt_most_modulok_ID]")
            ' An empty query result gives a zero-length array. UBound is then -1, the search loop
            ' does not run, and the result is False.
            ReDim PTMODULOK(dtModulok.Rows.Count - 1)
            For i As Integer = 0 To dtModulok.Rows.Count - 1
                PTMODULOK(i) = dtModulok.Rows(i)("pt_most_modulok_ID")
            Next
        End If

        Dim lEzLetezik As Boolean = False
        For i As Integer = 0 To UBound(PTMODULOK)
            If PTMODULOK(i) = nPt_most_modulok_ID Then
                lEzLetezik = True
                Exit For
            End If
        Next

        If lEzLetezik Then
            Return True
        Else
            ' Only when the caller asks for it, a missing module prompts the user to open the
            ' vendor's module page.
            If lWebOldalAjanlasaOlvasashoz Then
                If pt_MsgBox.MsgBox("Ön nem rendelkezik a szükséges modullal. Szeretne erről most többet olvasni?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Process.Start("https://vendor.example/modulok")
                End If
            End If
            Return False
        End If

    End Function

    ''' <summary>
    ''' Shows a reminder for licences expiring within the next 30 days. For example, with today as
    ''' day 0, an expiry on day 10 is listed and one on day 31 is not.
    ''' </summary>
    Public Sub LejartLicenszekMegjelenitese()
        Dim dt As DataTable

        If lDemo Then Return

        dt = SQL.Sql2DataTable("SELECT * FROM pt_x_modulok WHERE [Licensz lejár] >='" & SQL.SqlDatum(DateAdd(DateInterval.Day, 0, Now)) & "' AND [Licensz lejár] <='" & SQL.SqlDatum(DateAdd(DateInterval.Day, 30, Now)) & "' ")

        If dt.Rows.Count > 0 Then
            Dim FORM1 As New frm_x_LejartModulokErtesitoje

            ' Only an OK result starts the reorder. That reorder refreshes notifications, opens a
            ' web order for the modules the form lists in dtLejaroModulok, and minimises the main
            ' window.
            If ShowForm(FORM1, FORM1.ToolTip1, My.Forms.frm_Main, Nothing, True, True) = DialogResult.OK Then
                pt_ertesitesek.Feltoltes(False)

                WebesRendelesInditasa(FORM1.dtLejaroModulok)
                frm_Main_ref.WindowState = FormWindowState.Minimized
            End If
        End If

    End Sub

    ''' <summary>
    ''' A value of -1 means the current company. The company row is loaded first so its id can be
    ''' used.
    ''' </summary>
    Public Function LogoFileNevenekBeolvasasa(Optional ByVal nPt_t_cegadatok_id As Integer = -1) As String

        If nPt_t_cegadatok_id = -1 Then
            drPt_t_cegadatok_ini()
            nPt_t_cegadatok_id = drPt_t_cegadatok("id")
        End If
        ' Kép letöltése
        Dim cLogoFajl_neve As String = GetFile2Database(nPt_t_cegadatok_id, "", " pt_t_cegadatok", "Fájl tartalma", "Fájl mérete (bájt)")

        ' Kép megjelenítése
        If cLogoFajl_neve = "" Then
            Return ""
        Else
            ' The call can return a path without the file existing, so existence is checked
            ' separately. A missing file is reported as an error and yields "".
            If IO.File.Exists(cLogoFajl_neve) Then
                Return cLogoFajl_neve
            Else
                HibaUz(" Logo fájl létrehozása nem sikerült: " & cLogoFajl_neve)
                Return ""
            End If
        End If

    End Function

    ''' <summary>
    ''' Loads the newest pt_t_cegadatok row into the shared drPt_t_cegadatok and sets lDemo. A
    ''' cached row is kept unless the connection changed or the cached row has id 1.
    ''' </summary>
    Public Sub drPt_t_cegadatok_ini()
        Static cConnectionString As String = ""'nagyon fontos az üres string, mert ha a konnekciós string változuk, akkor biztosan ki kell olvasni az alap adatokat
        Dim dt As DataTable

        If cConnectionString <> SQL.PGcon.ConnectionString Then
            drPt_t_cegadatok = Nothing
            cConnectionString = SQL.PGcon.ConnectionString
        End If

        If Not IsNothing(drPt_t_cegadatok) Then
            'Ha üres a helyiérték változó, akkor persze ki kell olvasni a cégadatokat:
            If drPt_t_cegadatok("id") <> 1 Then
                Exit Sub
            End If

        End If

        ' Only the row with the highest id is used.
        dt = SQL.Sql2DataTable("SELECT * FROM pt_t_cegadatok ORDER BY id DESC LIMIT 1")

        If IsNothing(dt) Then
            Exit Sub
        End If
        ' An empty table switches to demo mode, seeds a sample company and reads again. The
        ' fallback error below is reached only if seeding also leaves the table empty.
        If dt.Rows.Count = 0 Then
            lDemo = True
            SQL.CegadatokFeltoltesePeldaKftvel()

            dt = SQL.Sql2DataTable("SELECT * FROM pt_t_cegadatok ORDER BY id DESC LIMIT 1")
        Else
            lDemo = False
        End If

        If dt.Rows.Count > 0 Then
            If dt.Columns.Contains("Könyvvezetés pénznem") Then
                cKonyvvezetesPenznem = dt.Rows(0)("Könyvvezetés pénznem")
            Else
                cKonyvvezetesPenznem = "HUF"
            End If
            drPt_t_cegadatok = dt.Rows(0)
        Else
            HibaUz("Cégadatokat tartalmazó tábla üres!",, True, True)
        End If

    End Sub

    ''' <summary>
    ''' Validates the first eight digits of a tax number. It weights digits 1 to 7 by 9,7,3,1,9,7,3
    ''' and expects digit 8 to equal (10 − last digit of the sum) mod 10. For "1234567", the sum is
    ''' 144, the last digit is 4, so the check digit is 6 and "12345676" passes. Non-digit
    ''' characters, or input shorter than eight characters, throw.
    ''' </summary>
    Private Function AdoszaobvoZozese_EllenorzoKoddal(cAdoszam As String) As Boolean
        Dim i As Byte
        Dim cK As String = ""
        Dim szorzotabla(7) As Byte
        szorzotabla(1) = 9
        szorzotabla(2) = 7
        szorzotabla(3) = 3
        szorzotabla(4) = 1
        szorzotabla(5) = 9
        szorzotabla(6) = 7
        szorzotabla(7) = 3

        Dim n As Int32
        For i = 1 To 7
            n = n + szorzotabla(i) * CInt(cAdoszam.Substring(i - 1, 1))
        Next

        Dim nEllenorzokod As Int32 = (10 - CInt(n.ToString.Substring(n.ToString.Length - 1))) Mod 10
        If CDbl(cAdoszam.Substring(7, 1)) = nEllenorzokod Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Stores text as Base64 of its UTF-8 bytes, and Sql2Rtf reverses it. Nothing becomes "".
    ''' </summary>
    Public Function Rtf2Sql(cRtf As String) As String
        If IsNothing(cRtf) Then
            Return ""
        End If

        Dim cBase64 As String
        Dim bytes() As Byte

        bytes = System.Text.Encoding.UTF8.GetBytes(cRtf)
        cBase64 = Convert.ToBase64String(bytes)

        Return cBase64
    End Function

    ''' <summary>
    ''' Same encoding as Rtf2Sql but without the Nothing check, so Nothing throws.
    ''' </summary>
    Public Function Txt2Base64(cTxt As String) As String

        Dim cBase64 As String
        Dim bytes() As Byte

        bytes = System.Text.Encoding.UTF8.GetBytes(cTxt)
        cBase64 = Convert.ToBase64String(bytes)

        Return cBase64

    End Function

    ''' <summary>
    ''' Decoding errors are reported and yield "". Without lUTF8, each byte becomes one character
    ''' instead of being decoded as UTF-8.
    ''' </summary>
    Public Function Base642Txt(cBase64 As String, Optional lUTF8 As Boolean = False) As String
        On Error GoTo HIBA

        Dim cTxt As String = ""
        Dim bytes = Convert.FromBase64String(cBase64)

        If lUTF8 Then
            cTxt = Text.Encoding.UTF8.GetString(bytes)
        Else
            cTxt = ByteArray2String(bytes)
        End If

        Return cTxt
HIBA:
        HibaUz("Nem sikerült a BASE64 adat dekódolása.", Err.GetException)
        Return ""

    End Function

    Public Function Sql2Rtf(cSql As String) As String
        Dim cRtf As String = ""

        ' Invalid Base64 throws here; unlike Base642Txt, there is no handler.
        Dim bytes = Convert.FromBase64String(cSql)
        cRtf = Text.Encoding.UTF8.GetString(bytes)

        Return cRtf
    End Function

    ''' <summary>
    ''' The text is converted to UTF-8 bytes, then to IBM852 bytes, and each resulting byte is
    ''' mapped to one character by ByteArray2String.
    ''' </summary>
    Public Function Utf2Ibm852(cUtf As String) As String
        Dim bytes = String2ByteArray(cUtf)

        Dim encIbm852 As System.Text.Encoding = System.Text.Encoding.GetEncoding("ibm852")
        Return ByteArray2String(System.Text.Encoding.Convert(System.Text.Encoding.UTF8, encIbm852, bytes))
    End Function

    ''' <summary>
    ''' Same UTF-8 to windows-1250 byte conversion, with each byte mapped to one character. On error
    ''' it reports and returns Nothing.
    ''' </summary>
    Public Function Utf2Ansi_20251104ig(cUtf As String) As String
        Dim bytes() As Byte
        On Error GoTo HIBA

        bytes = String2ByteArray(cUtf)

        Dim encAnsi As System.Text.Encoding = System.Text.Encoding.GetEncoding("windows-1250")
        Return ByteArray2String(System.Text.Encoding.Convert(System.Text.Encoding.UTF8, encAnsi, bytes))
        Exit Function
HIBA:
        HibaUz("Karakterkódolás hiba.", Err.GetException(), , True, , cUtf)

    End Function


    ''' <summary>
    ''' Round-trips the text through windows-1250 bytes. Characters that code page cannot hold come
    ''' back as the encoding's fallback, and all other characters are unchanged. On error it reports
    ''' and returns "".
    ''' </summary>
    Public Function Utf2Ansi(cUtf As String) As String

        Try
            ' Encodingok definiálása
            Dim encUtf8 As Encoding = Encoding.UTF8
            Dim encAnsi As Encoding = Encoding.GetEncoding("windows-1250")

            ' UTF-8 string konvertálása byteokká
            Dim utf8Bytes As Byte() = encUtf8.GetBytes(cUtf)

            ' Byteok konvertálása ANSI encodingra
            Dim ansiBytes As Byte() = Encoding.Convert(encUtf8, encAnsi, utf8Bytes)

            ' Byteok visszaalakítása stringgé ANSI encodingban
            Return encAnsi.GetString(ansiBytes)
        Catch ex As Exception
            HibaUz("Karakterkódolás hiba.", ex, , True, , cUtf)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Each UTF-8 byte becomes a separate character, so "é" (bytes C3 A9) turns into two
    ''' characters. ASCII text is unchanged.
    ''' </summary>
    Public Function Ansi2Utf(cAnsi As String) As String
        Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(cAnsi)
        Return ByteArray2String(bytes)
    End Function

    Public Function String2ByteArray(cMit As String) As Byte()
        Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(cMit)
        Return bytes
    End Function

    ''' <summary>
    ''' One byte per character from Asc. An empty string gives a zero-length array.
    ''' </summary>
    Public Function String2ByteArray_20251111ig(cMit As String) As Byte()

        Dim i As Int32
        Dim bytes(cMit.Length - 1) As Byte

        For i = 1 To cMit.Length
            bytes(i - 1) = Asc(cMit.Chars(i - 1))
        Next

        Return bytes
    End Function
    ''' <summary>
    ''' One character per byte, by repeated concatenation. An empty array has UBound -1 and gives
    ''' "".
    ''' </summary>
    Public Function ByteArray2String(bytes() As Byte) As String
        Dim i As Int32
        Dim cMit As String = ""
        For i = 0 To UBound(bytes)
            cMit = cMit & Chr(bytes(i))
        Next

        Return cMit
    End Function


    ''' <summary>
    ''' Returns the text between the first &lt;name&gt; tag and the next "&lt;" character. For
    ''' "&lt;a&gt;xy&lt;/a&gt;", InStr gives 1, scanning starts at zero-based index 3, and the
    ''' result is "xy". It returns "" when the tag is absent or no "&lt;" follows.
    ''' </summary>
    Public Function AdatkiolvasXmlbol(cXml As String, cAdatNeve As String) As String
        Dim nStart As Int32 = InStr(cXml, "<" & cAdatNeve & ">")
        Dim i As Int32

        If nStart > 0 Then
            ' InStr is one-based while Chars is zero-based, so nStart + name length + 1 is the
            ' first character after ">".
            For i = nStart + cAdatNeve.Length + 1 To cXml.Length - 1
                If cXml.Chars(i) <> "<" Then
                    AdatkiolvasXmlbol = AdatkiolvasXmlbol & cXml.Chars(i)
                Else
                    Exit Function
                End If
            Next
        End If

        Return ""

    End Function

    ''' <summary>
    ''' On equal dates d2 is returned.
    ''' </summary>
    Public Function DMax(d1 As DateTime, d2 As DateTime) As DateTime
        If d1 > d2 Then Return d1
        Return d2
    End Function

    ''' <summary>
    ''' Returns the later of one year ago and the newest Kelt among non-temporary, valid documents.
    ''' With no such documents, MAX returns NULL and the one-year floor is kept.
    ''' </summary>
    Public Function LegkisebbSzigoruDatum_Szamla() As DateTime
        Dim dt1 As DateTime = DateAdd(DateInterval.Year, -1, Snow)
        Dim dt As DataTable
        dt = SQL.Sql2DataTable(" SELECT MAX([Kelt]) FROM pt_m_bizonylat_fej WHERE [tmp]=FALSE AND [Érvénytelen]=FALSE")
        If Not IsDBNull(dt.Rows(0)(0)) Then
            dt1 = DMax(dt.Rows(0)(0), dt1)
        End If

        Return dt1

    End Function
    ''' <summary>
    ''' Same floor, but per cash-register setup and without the temporary/invalid filters.
    ''' </summary>
    Public Function LegkisebbSzigoruDatum_HaziPenztar(nPt_t_hazipenztar_alapadatok_id As Int32) As DateTime
        Dim dt1 As DateTime = DateAdd(DateInterval.Year, -1, Snow)
        Dim dt As DataTable
        dt = SQL.Sql2DataTable("SELECT MAX([Kelt]) FROM pt_penztarbizonylat_fejlec WHERE [pt_t_hazipenztar_alapadatok_id]=" & nPt_t_hazipenztar_alapadatok_id & " ")
        If Not IsDBNull(dt.Rows(0)(0)) Then
            dt1 = DMax(dt.Rows(0)(0), dt1)
        End If

        Return dt1

    End Function

    ''' <summary>
    ''' Same floor applied to stock-movement documents.
    ''' </summary>
    Public Function LegkisebbSzigoruDatum_Raktar() As DateTime
        Dim dt1 As DateTime = DateAdd(DateInterval.Year, -1, Snow)
        Dim dt As DataTable
        dt = SQL.Sql2DataTable("SELECT MAX([Kelt]) FROM pt_raktar_mozgas_fej WHERE [tmp]=FALSE AND [Érvénytelen]=FALSE")
        If Not IsDBNull(dt.Rows(0)(0)) Then
            If dt.Rows(0)(0) > dt1 Then dt1 = DMax(dt.Rows(0)(0), dt1)

        End If


        Return dt1

    End Function

    ''' <summary>
    ''' Warehouse ID 0, or an ID with no matching row, counts as negative stock allowed. Otherwise
    ''' the stored column value is returned.
    ''' </summary>
    Public Function NegativKeszletMegengedett(nPt_t_raktarak_id As Int32) As Boolean

        If nPt_t_raktarak_id = 0 Then Return True

        Dim dt As DataTable
        dt = SQL.Sql2DataTable("SELECT [Negatív készlet megengedett] FROM pt_t_raktarak WHERE [id]=" & nPt_t_raktarak_id)
        If dt.Rows.Count = 0 Then Return True
        Return dt.Rows(0)(0)

    End Function

    Private Sub Child_FormClosed(sender As Object, e As FormClosedEventArgs)
    End Sub


    ''' <summary>
    ''' Looks up one name column by id in the given table. Table and column names are inserted into
    ''' the SQL as given. A missing row yields "".
    ''' </summary>
    Public Function Id2Megnevezes(nID As Int32, cTablaNeve As String, cMegnevezesMezoNeve As String) As String
        Dim dt As DataTable
        dt = SQL.Sql2DataTable("SELECT [" & cMegnevezesMezoNeve & "] FROM " & cTablaNeve & " WHERE [id]=" & nID & " LIMIT 1")

        If dt.Rows.Count = 1 Then Return Strim(dt.Rows(0)(0))

        Return ""

    End Function


End Module
