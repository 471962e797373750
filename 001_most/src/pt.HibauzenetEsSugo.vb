Imports System.ComponentModel
Imports System.IO
Imports Devart.Data.PostgreSql

Partial Module pt
    Public clsPtRobot As cls_PtRobot

    ''' <summary>
    ''' RichTextBox wraps any text in a full RTF document. With lRtfKeretNelkul the text sits
    ''' between two marker words and only the RTF between them is returned: a body fragment without
    ''' header or closing brace, for inserting into other RTF. If the text itself contains the
    ''' marker, the fragment ends early.
    ''' </summary>
    Function Txt2Rtf(ByVal cTxt As String, Optional ByVal lRtfKeretNelkul As Boolean = True) As String
        Dim rtb As New RichTextBox
        Dim cHatarolo As String = "rtfmezoelvalaszto"
        If lRtfKeretNelkul Then rtb.Text = cHatarolo + cTxt + cHatarolo Else rtb.Text = cTxt
        Dim cRet As String = ""
        If lRtfKeretNelkul Then
            Dim nPos1 As Integer = InStr(rtb.Rtf, cHatarolo)
            cRet = Mid(rtb.Rtf, nPos1 + cHatarolo.Length)
            cRet = Mid(cRet, 1, InStr(cRet, cHatarolo) - 1)
        Else
            cRet = rtb.Rtf
        End If
        Return cRet
    End Function
    Function UsrRichBoxUres(ByRef usrrtb As usr_RichTextBox, ByRef err As ErrorProvider) As Boolean
        ' Clears all errors on the provider, not just this control's. Returns True and marks the
        ' control when the text is blank.
        err.Clear()
        If Trim(usrrtb.RichTextBox1.Text) = "" Then
            err.SetError(usrrtb, "Szöveg mező nem lehet üres.")
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Every stored database password and user name, plus the literal "postgres" in double quotes,
    ''' is replaced by asterisks (before the SQL object exists, only the literal). Matching is plain
    ''' text, so only exact occurrences are hidden.
    ''' </summary>
    Function JelszavakElrejteseSzovegben(ByVal cSzoveg As String) As String
        If Not IsNothing(SQL) Then
            cSzoveg = Replace(cSzoveg, SQL.GetPw(SQL.secPgMostUser), "**********")
            cSzoveg = Replace(cSzoveg, SQL.GetPw(SQL.secPgMostPasswordLocal), "**********")
            cSzoveg = Replace(cSzoveg, SQL.GetPw(SQL.secPgMostPasswordTm), "**********")
            cSzoveg = Replace(cSzoveg, SQL.GetPw(SQL.secPgMostUserTm), "**********")
            cSzoveg = Replace(cSzoveg, SQL.GetPw(SQL.secPgMostPasswordTSZ), "**********")
            cSzoveg = Replace(cSzoveg, SQL.GetPw(SQL.secPgMostUserTSZ), "**********")
        End If
        cSzoveg = Replace(cSzoveg, """postgres""", "**********")
        Return cSzoveg
    End Function

    ''' <summary>
    ''' Új frm_x_HibaUz ablak nyílik meg és az adatok betöltésébe, megjelenítésébe nem lehet hibát okozni (ebben a subban sem!)
    ''' </summary>
    ''' <param name="cSzoveg">Mit mondjon a felhasználónak, ez a rövid szöveg fog a detailed error mezőben error icon-nal megjelenni.</param>
    ''' <param name="ex">Exe hibája. Ha nincs, meg kell, hogy hagyjuk nothing-nak.</param>
    ''' <param name="lAbort">Rendben gomb szövege ezzel lesz rendezve. True: Kilépés, False: Folytatás. Alapértelmezett:False</param>
    ''' <param name="lReszletesUzenet">True: Reszletes üzenetre kell tenni az ex.tostring-et. False: a részletes üzenet mezőbe nem kerül az ex.tostring.</param>
    ''' <param name="lAutoCloseAfter30sec">Alapértelmezett: False. Ha True, az ablak automatikusan bezárul.</param>
    ''' <param name="cXmlVagyEgyebAdat">Ez az ablak utolsó fülére kerül. XML vagy egyéb információ.</param>
    Sub HibaUz(ByVal cSzoveg As String,
               Optional ByVal ex As Exception = Nothing,
               Optional ByVal lAbort As Boolean = False,
               Optional ByVal lReszletesUzenet As Boolean = True,
               Optional ByVal lAutoCloseAfter30sec As Boolean = False,
               Optional ByVal cXmlVagyEgyebAdat As String = "")

        Try
            ' Release the advisory lock held on the separate lock connection and close that
            ' connection before the modal dialog opens, so the lock is not held while the user
            ' reads the error. Failures are swallowed because this sub must not raise.
            If Not IsNothing(SQL) AndAlso Not IsNothing(SQL.lockConnection) Then
                Using cmd As New PgSqlCommand("SELECT pg_advisory_unlock(784521963)", SQL.lockConnection)
                    cmd.ExecuteNonQuery()
                End Using
                SQL.lockConnection.Close()
            End If
        Catch ex2 As Exception

        End Try

        Dim cDefault As String = "Nincs megjeleníthető adat."

        ' With clsPtRobot set, auto-close is always forced, so nobody has to click the dialog
        ' away.
        If Not IsNothing(clsPtRobot) Then
            lAutoCloseAfter30sec = True
        End If

        Dim frm_hibauz As New frm_x_HibaUz()

        'Ha dolgozom-mal torkolt volna marmint, csukja be az ablakot, ne nudlizzon a fewlhasznalo
        DolgozomForm("", False) : Dolgozom(frm_Main_ref, False)


        ' XML found in the message goes to the last tab and is cut out of the short text, but only
        ' when the caller passed no data of its own for that tab.
        Dim cXml As String = pt_xml.XmlTartalomKiszedeseSzovegbol(cSzoveg)
        If cXml <> "" And cXmlVagyEgyebAdat = "" Then
            cXmlVagyEgyebAdat = cXml
            cSzoveg = Replace(cSzoveg, cXml, "")
        End If

        'detailed error üzzenetben az első mező: Mit csináltunk
        frm_hibauz.UsrTextMgjelenito_HibaSzovege.TextBox1.AppendText(cSzoveg & vbCrLf)

        If Not IsNothing(ex) Then frm_hibauz.UsrTextMgjelenito_HibaSzovege.TextBox1.AppendText(ex.Message & vbCrLf)

        If Not IsNothing(ex) And lReszletesUzenet Then
            frm_hibauz.UsrTextMgjelenito_Reszletes.TextBox1.AppendText(ex.ToString) 'Ami fontos, az a részletes szövegben legyen
        Else
            frm_hibauz.UsrTextMgjelenito_Reszletes.TextBox1.AppendText(cDefault)
        End If

        'XML/egyéb info üzenetben
        If cXmlVagyEgyebAdat <> "" Then
            frm_hibauz.UsrTextMgjelenito_XmlVagyEgyebAdat.TextBox1.AppendText(cXmlVagyEgyebAdat)
        Else
            frm_hibauz.UsrTextMgjelenito_XmlVagyEgyebAdat.TextBox1.AppendText(cDefault)
        End If

        Dim st As TextBox

        st = frm_hibauz.Usr_TextMgjelenito_Kornyezet.TextBox1
        st.AppendText("Verzió: " & Verzio3() & " " & GetBuildDateString() & vbCrLf)
        If Not IsNothing(frm_Main_ref) Then st.AppendText("Főablak fejléc: " & frm_Main_ref.Text & vbCrLf)
        st.AppendText("Számítógép neve: " & Environ("COMPUTERNAME") & vbCrLf)
        st.AppendText("Dátum/idő: " & Now() & vbCrLf)

        If Not IsNothing(SQL) AndAlso Not IsNothing(SQL.PGcon) And Not IsNothing(drPt_t_cegadatok) Then
            If SQL.PGcon.State = ConnectionState.Open Then
                st.AppendText("Adószám: " & drPt_t_cegadatok.Item("Adószám") & vbCrLf)
                st.AppendText("Vállakozás neve: " & drPt_t_cegadatok.Item("Név") & vbCrLf)
                ' Only the first row's name is shown.
                If Not IsNothing(dtPt_v_t_felhasznalo) Then st.AppendText("Felhasználó: " & dtPt_v_t_felhasznalo.Rows(0).Item("Név") & vbCrLf)
                st.AppendText("Adatbázis neve: " & SQL.PGcon.Database & vbCrLf)
                st.AppendText("Adatbázis szerver: " & SQL.PGcon.DataSource & " " & SQL.PGcon.ServerVersion & vbCrLf)
            End If
        Else
            st.AppendText("Adatbázis neve és cégadatok: nincs csatlakoztatva / nem megállapítható" & vbCrLf)
        End If

        'Itt történik a jelszavak elrejtése:
        frm_hibauz.UsrTextMgjelenito_HibaSzovege.TextBox1.Text = JelszavakElrejteseSzovegben(frm_hibauz.UsrTextMgjelenito_HibaSzovege.TextBox1.Text)
        frm_hibauz.UsrTextMgjelenito_Reszletes.TextBox1.Text = JelszavakElrejteseSzovegben(frm_hibauz.UsrTextMgjelenito_Reszletes.TextBox1.Text)
        frm_hibauz.UsrTextMgjelenito_XmlVagyEgyebAdat.TextBox1.Text = JelszavakElrejteseSzovegben(frm_hibauz.UsrTextMgjelenito_XmlVagyEgyebAdat.TextBox1.Text)
        frm_hibauz.Usr_TextMgjelenito_Kornyezet.TextBox1.Text = JelszavakElrejteseSzovegben(frm_hibauz.Usr_TextMgjelenito_Kornyezet.TextBox1.Text)

        'Bele kell irni a log fájlba is a tartalmat.
        Try
            ' The log is written after masking, so the file gets the same hidden-password texts as
            ' the dialog. Write errors are ignored so the dialog still appears.
            Dim cHibaLog As String = GetTxtDataFilePath("most_hibanaplo.txt")

            Dim MyFile As System.IO.StreamWriter
            MyFile = My.Computer.FileSystem.OpenTextFileWriter(cHibaLog, True)
            MyFile.WriteLine("{ " & Now() & vbCrLf)
            MyFile.WriteLine(frm_hibauz.SzovegekOsszevonasaEgySzovegbe())
            MyFile.WriteLine("}" & vbCrLf & vbCrLf)
            MyFile.Close()
        Catch ex2 As Exception
        End Try

        ' While the main form is closing the error is only logged. No dialog is shown and the
        ' lAbort exit below is not reached.
        If Not IsNothing(frm_Main_ref) AndAlso frm_Main_ref.lOnClosing Then Exit Sub


        If lAbort Then
            frm_hibauz.cmd_Rendben.Text = "Kilépés"
        Else
            frm_hibauz.cmd_Rendben.Text = "Folytatás"
        End If
        If lAbort Then
            frm_hibauz.ToolTip1.SetToolTip(frm_hibauz.cmd_Rendben, "Program bezárása.")
        Else
            frm_hibauz.ToolTip1.SetToolTip(frm_hibauz.cmd_Rendben, "Program folytatása.")
        End If
        frm_hibauz.lAbort = lAbort

        'Automatikus bezárás
        If lAutoCloseAfter30sec Then
            ' Timer Interval is in milliseconds; this sets it to nModul_Adatbazistarhely, i.e.
            ' 1000 ms.
            frm_hibauz.tmr_AutoBezar.Interval = nModul_Adatbazistarhely
            frm_hibauz.tmr_AutoBezar.Enabled = True
        End If

        Dolgozom(frm_hibauz, False)
        frm_hibauz.ShowDialog()

        ' After the dialog closes, an abort ends the whole process with exit code 1.
        If lAbort Then Environment.Exit(1)

    End Sub


    ''' <summary>
    ''' The image is saved to a fresh temp file and reloaded so it can be scaled into a square
    ''' nMeretPx bitmap. The empty temp file is deleted first. Any error returns Nothing, stopping
    ''' first when Fejlesztes() is true.
    ''' </summary>
    Function Image2Icon(ByVal img As Image, Optional ByVal nMeretPx As Integer = 16) As Icon
        On Error GoTo L0
        If IsNothing(img) Then Return Nothing
        Dim icon1 As Icon
        Dim cfil As String = System.IO.Path.GetTempFileName
        If System.IO.File.Exists(cfil) Then System.IO.File.Delete(cfil)
        img.Save(cfil)
        Dim bmp1 As New Bitmap(Image.FromFile(cfil), New Size(nMeretPx, nMeretPx))
        Dim icon_ptr As IntPtr = bmp1.GetHicon()
        icon1 = Icon.FromHandle(icon_ptr)
        Return icon1
L0:
        If Fejlesztes() Then Stop
        Exit Function
    End Function

    ''' <summary>
    ''' cMiben stringben hányszor szerepel a cMit
    ''' </summary>
    ''' <param name="cMit">Ezt keresi VB.InStr</param>
    ''' <param name="cMiben">Ebben keresi VB.InStr</param>
    Function Szoszamolo(ByVal cMit As String, ByVal cMiben As String) As Integer
        ' Counts non-overlapping hits: the search resumes after the end of each hit, so "aa" in
        ' "aaaa" counts 2.
        Dim npos As Integer = 1
        Dim nDb As Integer = 0
        Do
            npos = InStr(npos, cMiben, cMit)
            If npos <> 0 Then
                npos = npos + cMit.Length
                nDb += 1
            End If
        Loop While npos <> 0

        Return nDb
    End Function

    ''' <summary>
    ''' Csak arra használjuk, hogy egy textet megjelenítsük (nem szerkeszthető).
    ''' </summary>
    Sub MsgBox_RichTextBox(ByVal cSzoveg As String, Optional ByVal o As Object = Nothing, Optional ByVal cXmlAdatVagyEgyebText As String = "", Optional cEgyebInfo As String = "")
        Dim RichTextBox1 As New frm_x_Msgbox_RichTextBox
        RichTextBox1.Text = Application.ProductName   'Cím.
        RichTextBox1.RichTextBox1.Text = cSzoveg
        ' The grid is bound only when data is passed.
        If Not IsNothing(o) Then
            RichTextBox1.DataGridView1.DataSource = o
        End If
        RichTextBox1.Usr_TextMgjelenito1.TextBox1.Text = cXmlAdatVagyEgyebText
        RichTextBox1.lbl_EgyebInfo.Text = cEgyebInfo
        RichTextBox1.ShowDialog()
    End Sub


    Function pt_m_bizonylat_fej_id2BizonylatSorszama(ByVal nPt_m_bizonylat_fej_id As Integer) As String
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
        ' Returns "" when the header id does not exist.
        If dt.Rows.Count = 1 Then Return dt.Rows.Item(0).Item(0) Else Return ""
    End Function

    Function SFormat(ByVal xMit As Object, ByVal cFormat As String) As String
        ' DBNull gives "" without a format, otherwise "0" formatted with cFormat.
        If IsDBNull(xMit) Then If cFormat = "" Then Return "" Else Return Trim(Format("0", cFormat))
        Return Format(xMit, cFormat)
    End Function


    Function ExekeresPathban(ByVal cExeFileName As String) As String
        ' The trailing ";" makes the last PATH entry get tested too.
        Dim cEnvPath As String = Environ("PATH") & ";"
        Dim cAktPath As String = ""
        Dim nPos As Integer
        Dim ccfm As String = ""
        For nPos = 1 To Len(cEnvPath)
            If Mid(cEnvPath, nPos, 1) <> ";" Then
                cAktPath = cAktPath & Mid(cEnvPath, nPos, 1)
            Else
                ' Doubled backslashes are collapsed, so an entry "C:\Bin\" gives "C:\Bin\x.exe".
                ' The first existing file in PATH order wins; "" if none.
                ccfm = Replace(cAktPath & "\" & cExeFileName, "\\", "\")
                If File.Exists(ccfm) Then
                    Return ccfm
                Else
                    cAktPath = ""
                    ccfm = ""
                End If
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Meg kell nyitni a help-et az interneten
    ''' </summary>
    ''' <param name="f_hivo">A hívó ablak formja (Me)</param>
    ''' <param name="e">A hívó ablak e-je.</param>
    ''' <param name="cTitle">Az ablak teljes címe. Ha meghagyjuk defaultra (""), akkor az f_hivo.text-je kerül át.</param>
    Sub OnlineSugo(ByVal f_hivo As Form, Optional ByRef e As CancelEventArgs = Nothing, Optional ByVal cTitle As String = "")
        If cTitle = "" Then cTitle = f_hivo.Text
        If InStr(cTitle, "[") > 0 And InStr(cTitle, "]") > 0 Then
            cTitle = Mid(cTitle, InStr(cTitle, "[") + 1, InStr(cTitle, "]") - InStr(cTitle, "[") - 1)
        End If
        ' Only the trimmed text before the first "-" becomes the search term.
        If InStr(cTitle, "-") > 0 Then
            Dim c() As String = Split(cTitle, "-")
            cTitle = Strim(c(0), "", False)
        End If

        Dim cHelpInfo As String = "https://help.example/docs/?search=" & cTitle
        ' Monón (6.8) a Process.Start webcímmel akkor sem nyit böngészőt, ha van xdg-open: Linuxon az nyitja meg.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & cHelpInfo & """") Else Process.Start(cHelpInfo)

    End Sub


    ''' <summary>
    ''' A [] közötti, illetve a - előtti részt adja vissza.
    ''' </summary>
    ''' <param name="cSzoveg">Az ablak címe. Ha nincs benne [ és -, változatlanul adja vissza.</param>
    ''' <returns>A rövidített cím szövegként.</returns>
    Function FormRovidCime(ByVal cSzoveg As String) As Object
        Dim cMit As String = ""
        ' Both parts can apply and are joined: first the text after the last "[" without the final
        ' character, then everything before the last "-". "Vevők [VEV]" gives "VEV", "Vevők -
        ' lista" gives "Vevők".
        If InStrRev(cSzoveg, "[") = 0 And InStrRev(cSzoveg, "-") = 0 Then
            Return cSzoveg
        Else
            If InStrRev(cSzoveg, "[") > 0 Then
                For i As Integer = InStrRev(cSzoveg, "[") To cSzoveg.Length - 2
                    cMit &= cSzoveg(i)
                Next
            End If
            If InStrRev(cSzoveg, "-") > 0 Then
                For i As Integer = 0 To InStrRev(cSzoveg, "-") - 2
                    cMit &= cSzoveg(i)
                Next
            End If
            Return Trim(cMit)
        End If
    End Function

    ''' <summary>
    ''' A menüpont szövege alapján megkeresi a főmenüben (második szintig) a menüpont nevét.
    ''' </summary>
    ''' <param name="cSzoveg">A keresett menüpont szövege.</param>
    ''' <param name="cMenupontszulojenekaneve">A talált menüpont szülőjének neve, ha van, egyébként üres.</param>
    ''' <param name="cField_fomenu_szovege">Ide kerül a főmenü szövege; ha nincs találat, üres.</param>
    ''' <returns>A menüpont neve, vagy üres szöveg, ha nincs találat.</returns>
    Function MenuSzovege2MenuNeve(ByVal cSzoveg As String, ByRef cMenupontszulojenekaneve As String, Optional ByRef cField_fomenu_szovege As String = "") As String
        Dim cMenuNeve As String = ""
        'Menüelemek második szintig, végigpróbálva.
        Dim nPos, nPos2 As Integer
        With frm_Main.MainMenuStrip
            ' The last two top-level menu items are never searched.
            For nPos = 0 To .Items.Count - 3
                Dim mnu1 As ToolStripMenuItem = .Items(nPos)
                cField_fomenu_szovege = R(.Items(nPos).Text)
                For nPos2 = 0 To mnu1.DropDownItems.Count - 1
                    ' Separators are skipped because they cannot be cast to ToolStripMenuItem.
                    If mnu1.DropDownItems(nPos2).GetType.Name <> "ToolStripSeparator" Then

                        Dim mnu2 As ToolStripMenuItem = mnu1.DropDownItems(nPos2)
                        If Not mnu2.HasDropDownItems Then
                            If mnu1.DropDownItems(nPos2).Text = cSzoveg Then
                                Return mnu1.DropDownItems(nPos2).Name
                            End If
                        Else
                            ' The parent name is set while a submenu is searched and cleared if
                            ' nothing matched, so it is non-empty only for a hit inside a submenu.
                            cMenupontszulojenekaneve = mnu1.DropDownItems(nPos2).Name
                            Dim nPos3 As Integer
                            For nPos3 = 0 To mnu2.DropDownItems.Count - 1
                                If mnu2.DropDownItems(nPos3).GetType.Name <> "ToolStripSeparator" Then
                                    If mnu2.DropDownItems(nPos3).Text = cSzoveg Then
                                        Return mnu2.DropDownItems(nPos3).Name
                                    End If
                                End If
                            Next
                            cMenupontszulojenekaneve = ""
                        End If
                    End If
                Next
            Next
        End With
        ' With no match both the main-menu text and the result are empty.
        cField_fomenu_szovege = ""
        Return cMenuNeve
    End Function

    ''' <summary>
    ''' Ékezetek nélküli szöveg.
    ''' </summary>
    ''' <param name="cMi">Ezt kell.</param>
    ''' <param name="lSpacetVonalra">Szóköz helyett aláhúzás. Alapértelmezett, True</param>
    ''' <returns>String, az ékezet nélküli érték.</returns>
    Function Eke(ByVal cMi As String, Optional ByVal lSpacetVonalra As Boolean = True) As String
        ' Input is trimmed first and only Hungarian accented vowels are replaced. Example: "Első
        ' számla" gives "Elso_szamla".
        Dim cRet As String = Trim(cMi)
        cRet = Replace(cRet, "á", "a")
        cRet = Replace(cRet, "Á", "A")
        cRet = Replace(cRet, "é", "e")
        cRet = Replace(cRet, "É", "E")
        cRet = Replace(cRet, "ű", "u")
        cRet = Replace(cRet, "Ű", "U")
        cRet = Replace(cRet, "ő", "o")
        cRet = Replace(cRet, "Ő", "O")
        cRet = Replace(cRet, "ú", "u")
        cRet = Replace(cRet, "Ú", "u")
        cRet = Replace(cRet, "ö", "o")
        cRet = Replace(cRet, "Ö", "O")
        cRet = Replace(cRet, "ü", "u")
        cRet = Replace(cRet, "Ü", "U")
        cRet = Replace(cRet, "ó", "o")
        cRet = Replace(cRet, "Ó", "O")
        cRet = Replace(cRet, "í", "i")
        cRet = Replace(cRet, "Í", "I")

        If lSpacetVonalra Then cRet = Replace(cRet, " ", "_")
        Return cRet
    End Function

    Function KovetkezoBizonylatSorszamKiirasa(ByVal nPt_t_bizonylat_tombok_ID As Integer,
                                              Optional ByVal nPt_m_bizonylat_fej_ID As Integer = -1,
                                              Optional ByVal dKelt As Date = Nothing) As String
        'Visszatér: a bizonylat sorszáma.
        'Ha nPt_m_bizonylat_fej_ID <> -1 akkor beírja a pt_m_bizonylat_fej-be, ha -1, akkor csak visszatér vele.
        'Ha nPt_m_bizonylat_fej_ID <> -1 és nincs aktív tranzakció, akkor elindítja és a végén lezárja.
        If nPt_t_bizonylat_tombok_ID = 0 Then Return ""
        Dim lTranzakcioAktiv As Boolean = False
        ' An unset Date is year 1; it is replaced by the current time, which only affects the year
        ' prefix.
        If IsNothing(dKelt) Or dKelt.Year = 1 Then dKelt = Now()
        ' A transaction is opened only when a header is to be updated and none is running.
        ' lTranzakcioAktiv marks that this call owns it and must end it; a caller's own
        ' transaction stays open.
        If nPt_m_bizonylat_fej_ID <> -1 Then If Not SQL.lTransactionActive Then lTranzakcioAktiv = True : SQL.BeginTransaction("pt.KovetkezoBizonylatSorszamKiirasa", IsolationLevel.ReadCommitted, Nothing)
        Try
            Dim dtt_Bizonylat_tomb1 As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylat_tombok WHERE id=" & nPt_t_bizonylat_tombok_ID & " LIMIT 1", False, Nothing)

            'meg kell keresni az utolsó sorszámot, és utanna kell tenni egyet
            Dim nUjSorszam As Integer = -1
            ' The next number is the highest Sorszám of the series plus one. Temporary headers (number
            ' starting with "tmp" or tmp flag set) are left out, so drafts never use up a number.
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT MAX([Sorszám]) AS utolso FROM pt_m_bizonylat_fej WHERE " & ID2EID_WhereOr(nPt_t_bizonylat_tombok_ID, "pt_t_bizonylat_tombok", "") & " AND SUBSTR([Bizonylat sorszám],1,3)<>'tmp' AND [tmp]=FALSE", False, Nothing)

            ' There is no numbered document in the series yet, so it starts from the series'
            ' configured first number.
            If IsDBNull(dt.Rows(0).Item(0)) Then
                'Nincs megelőzo bizonylat, első a sorban, megkapjuk mi legyen
                nUjSorszam = dtt_Bizonylat_tomb1.Rows(0).Item("Első bizonylat sorszáma")
                dtt_Bizonylat_tomb1.Dispose()
            Else
                'van elöző bizonylat.
                nUjSorszam = dt.Rows(0).Item(0) + 1
            End If

            Dim cUJsorszamKiIras As String = ""

            If dtt_Bizonylat_tomb1.Rows(0).Item("Évszám megjelenítése a bizonylat sorszáma előtt") Then cUJsorszamKiIras = cUJsorszamKiIras & Year(dKelt) & "/"

            If Trim(dtt_Bizonylat_tomb1.Rows(0).Item("Sorszám előtti egyéb karakterek")) <> "" Then cUJsorszamKiIras = cUJsorszamKiIras & Strim(dtt_Bizonylat_tomb1.Rows(0).Item("Sorszám előtti egyéb karakterek"), "", False)
            ' Example: with prefix "A" and previous number 41 the result is "A0000042", preceded by
            ' the year and "/" when the series shows the year.
            cUJsorszamKiIras = cUJsorszamKiIras & Right("0000000" & CStr(nUjSorszam), 7)

            ' Numbers are padded to 7 digits; values from 9999999 upward are refused.
            If Sval(Right("0000000" & CStr(nUjSorszam), 7)) >= 9999999 Then Err.Raise(-1, , "A bizonylat sorszáma nem lehet nagyobb vagy egyenlő mint 9999999!")
            ' A number starting with "tmp" would be filtered out of the MAX query next time and handed
            ' out again, so it is refused.
            If SLeft(cUJsorszamKiIras, 3) = "tmp" Then Err.Raise(-1, , "Az új bizonylat sorszámának megállapítása hibát okozott, nem kezdődhet tmp-vel.")

            'Ha jott nPt_m_bizonylat_fej_ID akkor a végén bele kell tenni a rekordba.
            If nPt_m_bizonylat_fej_ID <> -1 Then
                ' Only a header still flagged tmp is updated, so an already numbered document keeps
                ' its number. The same statement clears the flag, so the row counts in the MAX query
                ' from then on.
                SQL.Add2Transaction("UPDATE pt_m_bizonylat_fej SET [tmp]=FALSE,[Sorszám]=" & nUjSorszam & ",[Bizonylat sorszám]='" & Replace(cUJsorszamKiIras, "'", "''") & "' WHERE id=" & nPt_m_bizonylat_fej_ID & " AND [tmp]=TRUE LIMIT 1", -1, -1, False, "id")
                If lTranzakcioAktiv Then SQL.EndTransaction()
                Return cUJsorszamKiIras
            Else
                Return cUJsorszamKiIras
            End If
        Catch ex As Exception When lTranzakcioAktiv
            ' An error after this call began its own transaction cancels it, so the transaction
            ' does not stay open on the connection.
            SQL.CancelTransaction()
            Throw
        End Try

    End Function

    Sub BuborekTipp(ByRef oFormControl As Control, ByVal cSzoveg As String, Optional ByVal cCim As String = "Súgó", Optional oIcon As ToolTipIcon = ToolTipIcon.Warning)
        ' Any error while showing the tip is ignored.
        On Error GoTo L0
        frm_Main.ToolTip_BuborekTipp.UseAnimation = True
        frm_Main.ToolTip_BuborekTipp.Active = True

        frm_Main.ToolTip_BuborekTipp.ToolTipTitle = cCim
        frm_Main.ToolTip_BuborekTipp.ToolTipIcon = oIcon
        frm_Main.ToolTip_BuborekTipp.IsBalloon = True
        frm_Main.ToolTip_BuborekTipp.UseFading = True

        frm_Main.ToolTip_BuborekTipp.Show(cSzoveg, oFormControl, 3000)
        frm_Main.ToolTip_BuborekTipp.Show(cSzoveg, oFormControl, 3000)
        ' A LinkLabel never gets focus; other controls only when visible and enabled.
        If oFormControl.GetType.Name <> "LinkLabel" Then
            If oFormControl.Visible And oFormControl.Enabled Then oFormControl.Focus()
        End If

L0:


    End Sub

End Module
