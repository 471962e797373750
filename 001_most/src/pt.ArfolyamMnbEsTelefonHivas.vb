' Helper routines for a Windows Forms accounting client. It fetches a cross rate from the central
' bank's SOAP exchange-rate service, stores files in and reads them from database rows, starts the
' VoIP phone window and dials customers, and guesses from a name or number whether it is a company
' or a landline. It also formats text, lays out group boxes, opens the customer-contract editor,
' hashes files and computes barcode check digits. fRef_frm_Telefon is the one piece of shared
' state: TelefonInditasa creates or refreshes it, and UgyfelHivasaTelefonon dials through it when
' it is set, otherwise through the operating system's "tel:" handler. Most failures go through the
' On Error hiba label to HibaUz and end in a neutral return value (0, "" or False).
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Windows.Forms
Partial Module pt

    ''' <summary>
    ''' Returns how many units of the base currency one unit of cPenznem is worth on dDatum. It
    ''' returns 1 for the same currency and 0 for any failure, missing input or missing rate. With
    ''' lSilent the error message is suppressed.
    ''' </summary>
    Public Function ArfolyamLekeresMNB(dDatum As Date, cPenznem As String, Optional lSilent As Boolean = False, Optional cAlapPenzNem As String = "") As Single
        On Error GoTo hiba

        ' When no base currency is given, it falls back to the company's bookkeeping currency,
        ' upper-cased; a base currency passed by the caller is compared exactly as passed.
        If cAlapPenzNem = "" Then
            cAlapPenzNem = UCase(drPt_t_cegadatok("Könyvvezetés pénznem"))
        End If

        Dim cCelPenznem As String = If(cPenznem, "").ToUpperInvariant()
        Dim cSourcePenznem As String = cAlapPenzNem

        If cCelPenznem = "" OrElse cSourcePenznem = "" Then Return 0.0F
        If cCelPenznem = cSourcePenznem Then Return 1.0F

        ' MNB aktuális SOAP kliens (a korábban generált proxy szerint)
        Dim client As New hu.mnb.www.MNBArfolyamServiceSoapImpl()
        Dim req As New hu.mnb.www.GetExchangeRatesRequestBody()
        ' The start and end dates are the same, so the query covers only the single day dDatum.
        Dim ymd As String = Format(dDatum, "yyyy.MM.dd.")
        req.startDate = ymd
        req.endDate = ymd

        ' HUF is never requested because it is the reference currency with an implicit rate of 1.
        ' For target EUR with base HUF only "EUR" is sent; for target EUR with base USD "EUR,USD"
        ' is sent.
        Dim lista As New List(Of String)
        If cCelPenznem <> "HUF" Then lista.Add(cCelPenznem)
        If cSourcePenznem <> "HUF" AndAlso cSourcePenznem <> cCelPenznem Then lista.Add(cSourcePenznem)
        req.currencyNames = String.Join(",", lista)

        Dim resp As hu.mnb.www.GetExchangeRatesResponseBody = client.GetExchangeRates(req)
        Dim xmlStr As String = resp.GetExchangeRatesResult

        If String.IsNullOrWhiteSpace(xmlStr) Then Return 0.0F

        Dim doc As New Xml.XmlDocument()
        doc.LoadXml(xmlStr)

        ' MNB 'hu-HU' formátuma (szóköz ezreselválasztó, vessző tizedesjel)
        Dim ci As Globalization.CultureInfo = Globalization.CultureInfo.GetCultureInfo("hu-HU")

        ' --- Cél pénznem árfolyam ---
        Dim celRate As Decimal
        If cCelPenznem = "HUF" Then
            celRate = 1D
        Else
            Dim nodeCel As Xml.XmlNode = doc.SelectSingleNode("//Day/Rate[@curr='" & cCelPenznem & "']")
            If nodeCel Is Nothing Then Return 0.0F
            ' The unit attribute defaults to 1 and is divided out, so a JPY value of 250 with unit
            ' 100 gives 2.5 HUF per yen. Values are parsed with hu-HU rules because they use a
            ' decimal comma.
            Dim unitC As Decimal = Decimal.Parse(If(nodeCel.Attributes("unit")?.Value, "1"), Globalization.CultureInfo.InvariantCulture)
            Dim valC As Decimal = Decimal.Parse(nodeCel.InnerText.Trim(), ci)
            celRate = valC / unitC
        End If

        ' --- Forrás pénznem árfolyam ---
        Dim srcRate As Decimal
        If cSourcePenznem = "HUF" Then
            srcRate = 1D
        Else
            Dim nodeSrc As Xml.XmlNode = doc.SelectSingleNode("//Day/Rate[@curr='" & cSourcePenznem & "']")
            If nodeSrc Is Nothing Then Return 0.0F
            Dim unitS As Decimal = Decimal.Parse(If(nodeSrc.Attributes("unit")?.Value, "1"), Globalization.CultureInfo.InvariantCulture)
            Dim valS As Decimal = Decimal.Parse(nodeSrc.InnerText.Trim(), ci)
            srcRate = valS / unitS
        End If

        ' Both rates are HUF per unit, so their quotient is the cross rate. EUR at 400 with USD at
        ' 360 gives 400/360 ≈ 1.111, and EUR at 400 with base HUF gives 400.
        If celRate > 0D AndAlso srcRate > 0D Then
            Return CSng(celRate / srcRate)
        End If

        Return 0.0F

' Any exception, from the SOAP call, XML loading or number parsing, lands here. The error is
' cleared and 0 is returned, so callers must treat 0 as "no rate".
hiba:
        If Not lSilent Then
            HibaUz(x("Árfolyam lekérdezés nem sikerült."), Err.GetException(), False, True, False, "")
        End If
        Err.Clear()
        Return 0.0F
    End Function

    Public Function SortoresekEltavolitasa(ByVal c As String) As String
        SortoresekEltavolitasa = c
        ' CRLF is replaced first so that a Windows line break becomes one space rather than two.
        SortoresekEltavolitasa = Replace(SortoresekEltavolitasa, vbCrLf, " ")
        SortoresekEltavolitasa = Replace(SortoresekEltavolitasa, vbLf, " ")
        SortoresekEltavolitasa = Replace(SortoresekEltavolitasa, vbCr, " ")
    End Function
    Public Function EusOrszag(ByVal cOrszagNeve As String) As Boolean
        ' The function's own result variable is passed as the third argument, so the result is
        ' whatever value it holds after Orszag2Orszagkod returns, and False if nothing is
        ' assigned.
        Orszag2Orszagkod(cOrszagNeve, True, EusOrszag)
    End Function
    Public Sub MainStatusz(ByVal cSzoveg As String)
        ' DoEvents lets the status label repaint during long synchronous work; any exception it
        ' raises is ignored.
        frm_Main_ref.tsl_ures.Text = cSzoveg
        Try
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Prepends the Hungarian definite article: "a" when the first letter is in the consonant list
    ''' and "az" otherwise, so "kft" becomes "a kft" and "ügyfél" becomes "az ügyfél". cSzoveg needs
    ''' at least one character because its first one is read.
    ''' </summary>
    Public Function AzVagyA(ByVal cSzoveg As String, ByVal lNagyAzVagyA As Boolean)
        Dim MGH As String
        MGH = "QWRTZPSDFGHJKLXCVBNM"
        If InStr(MGH, UCase(cSzoveg.Substring(0, 1))) > 0 Then
            AzVagyA = IIf(lNagyAzVagyA, "A", "a") & " " & cSzoveg
        Else
            AzVagyA = IIf(lNagyAzVagyA, "Az", "az") & " " & cSzoveg
        End If
    End Function

    Public Sub GyorshirElerheto()
        Dim uc As WebBrowser
        Dim uaa As Integer
        Dim uab As Integer
        Dim uac As Integer
        Dim uad As Boolean
        Dim uae As Boolean
        Dim uaf As Boolean
        Dim uag As frm_x_Gyorshir
    End Sub

    ''' <summary>
    ''' Shared between TelefonInditasa, which creates and shows it, and UgyfelHivasaTelefonon, which
    ''' dials through it only when it is not Nothing.
    ''' </summary>
    Public fRef_frm_Telefon As frm_Telefon

    ''' <summary>
    ''' Opens the phone window only if the DLL check passes and the current user has a row in
    ''' pt_telefon_voip_kapcsolat. Otherwise it exits, showing the reason only when lSilent is False
    ''' (the default is silent).
    ''' </summary>
    Public Sub TelefonInditasa(Optional ByVal lSilent As Boolean = True)
        If TelefonModulDllFajlokEllenorzeseEsTelepitese() = False Then Exit Sub

        Dim Rs As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_telefon_voip_kapcsolat WHERE [MOST Felhasználó pt_t_felhasznalo_id]=" & drPt_v_t_felhasznalo_akt("id") & " LIMIT 1", False, Nothing)
        If Rs.Rows.Count = 0 Then
            If Not lSilent Then pt_MsgBox.MsgBox("Nincs az aktuális felhasználó (" & Strim(dtPt_v_t_felhasznalo.Rows(0).Item("Név"), "", False) & ") hozzárendelve egy VoIP kapcsolathoz. Ez a beállítás a Telefon / Beállítás / VoIP kapcsolat menópont alatt végezhető el.", MsgBoxStyle.Exclamation, frm_Main_ref.Text)
            Exit Sub
        End If

        If IsNothing(fRef_frm_Telefon) Then
            fRef_frm_Telefon = New frm_Telefon
        End If
        If Not IsNothing(fRef_frm_Telefon) Then
            ' An existing instance whose Text is empty is discarded and a fresh form is created in
            ' its place.
            If fRef_frm_Telefon.Text = "" Then
                fRef_frm_Telefon = New frm_Telefon
            End If
            fRef_frm_Telefon.dtPt_telefon_voip_kapcsolat = Rs ' A Load ezzel a kapcsolattal állítja be a telefont.
            Try
                fRef_frm_Telefon.Show()
                fRef_frm_Telefon.BringToFront()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads the whole file into memory and writes it as a parameter into column cSqlMezoNeve of
    ''' row nID. It returns True only when exactly one row was updated.
    ''' </summary>
    Public Function FajltAdatbazisbaMasol(ByVal cFajlNeve As String, ByVal cSqlTablaNeve As String, ByVal cSqlMezoNeve As String, ByVal nID As Integer) As Boolean
        On Error GoTo hiba

        ' A missing file raises an error, which jumps to hiba, shows the message and returns
        ' False.
        If Not System.IO.File.Exists(cFajlNeve) Then
            Err.Raise(1, , x("Fájl nem található"))
            Exit Function
        End If
        Dim nFileLength As UInteger = 0
        Dim byData As Byte()
        Dim FS As System.IO.FileStream = New System.IO.FileStream(cFajlNeve, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        nFileLength = FS.Length
        ReDim byData(CInt(nFileLength) - 1)
        FS.Read(byData, 0, nFileLength)
        FS.Close()
        Dim strSql As String
        Dim cmd As New Devart.Data.PostgreSql.PgSqlCommand
        strSql = "UPDATE " & cSqlTablaNeve & " SET [" & cSqlMezoNeve & "]=? WHERE id=" & nID
        cmd.Connection = SQL.PGcon
        cmd.CommandText = SQL.SqlForm(strSql)
        cmd.Parameters.AddWithValue("@FILE", byData)
        ' A timeout of 0 means the command waits without limit, which allows large files to be
        ' written.
        cmd.CommandTimeout = 0

        Dim nUpdated As Integer : nUpdated = Sval(cmd.ExecuteNonQuery())
        If nUpdated = 1 Then Return True Else Return False
hiba:
        HibaUz(x("Fájl adatbázisban tárolása sikertelen."), Err.GetException, True, True, False, "")
        Return False
    End Function
    ''' <summary>
    ''' Writes the binary column of row nID to the fixed path %TEMP%\record.gz and returns that
    ''' path. It returns "" when the value is NULL, the row is missing or an error occurs.
    ''' </summary>
    Public Function FajltAdatbazisbolKiszed(ByVal cSqlTablaNeve As String, ByVal cSqlMezoNeve As String, ByVal nID As Integer) As String
        On Error GoTo hiba

        Dim Rs As DataTable = SQL.Sql2DataTable("SELECT * FROM " & cSqlTablaNeve & " WHERE [id]=" & nID & " LIMIT 1", False, Nothing)
        If Rs.Rows.Count <> 1 Then Err.Raise(1, , x("Nem talált a megadott ID-val rekordot.") & " id=" & nID) : Return ""
        Dim cTemp As String
        Dim cFajlNev As String
        cTemp = Environ("TEMP")
        cFajlNev = cTemp & "\record.gz"
        ' The previous extract is deleted first because CreateNew fails on an existing file. Each
        ' call therefore overwrites the file returned by the previous call.
        If System.IO.File.Exists(cFajlNev) Then System.IO.File.Delete(cFajlNev)
        If Not IsDBNull(Rs.Rows(0)(cSqlMezoNeve)) Then
            Dim byData As Byte() = Rs.Rows(0)(cSqlMezoNeve)
            Dim fs As New System.IO.FileStream(cFajlNev, IO.FileMode.CreateNew, System.IO.FileAccess.ReadWrite)
            fs.Write(byData, 0, byData.Length)
            fs.Close()
            Return cFajlNev
        End If
        Return ""
hiba:
        HibaUz(x("Fájl kiolvasása adatbázisból közben hiba történt."), Err.GetException, False, True, False, "")
        Return ""
    End Function

    ''' <summary>
    ''' An explicit cTelefonSzam wins. Otherwise the first entry of the customer's
    ''' semicolon-separated Telefon field is dialled, which requires the customer row to exist.
    ''' </summary>
    Public Sub UgyfelHivasaTelefonon(ByVal nPt_t_ugyfel_id As Integer, Optional ByVal cTelefonSzam As String = "")
        Dim Rs As DataTable = SQL.Sql2DataTable("SELECT [Telefon],[id] FROM pt_t_ugyfel WHERE [id]=" & nPt_t_ugyfel_id, False, Nothing)
        Dim cTel As String()
        If cTelefonSzam <> "" Then
            ReDim cTel(0)
            cTel(0) = cTelefonSzam
        Else
            cTel = Split(Rs.Rows(0).Item("Telefon"), ";")
        End If
        ' With the phone window available, it fills in the outgoing-call tab and presses the call
        ' button. Without it, it hands a formatted "tel:" URI to the shell.
        If Not IsNothing(fRef_frm_Telefon) Then
            fRef_frm_Telefon.TabControl1.SelectedTab = fRef_frm_Telefon.tp_KimenoHivasInditasa
            fRef_frm_Telefon.txt_KimenoHivasTelefonszam.Text = cTel(0)
            fRef_frm_Telefon.WindowState = FormWindowState.Normal
            fRef_frm_Telefon.Visible = True
            fRef_frm_Telefon.BringToFront()
            fRef_frm_Telefon.cmd_Hivas.PerformClick()
        Else
            System.Diagnostics.Process.Start("tel:" & Telszam2Format(cTel(0)))
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the name shows a company or organisation form, such as Kft, Bt, Zrt, Nyrt,
    ''' Ltd, GmbH, e.v., an association or a municipality, and False when nothing matches.
    ''' </summary>
    Public Function NevAlapjanCeg(ByVal cNev As String) As Boolean
        cNev = UA(cNev, -1)
        If InStr(cNev, ".ZRT") > 0 Then Return True
        If InStr(cNev, ".NYRT") > 0 Then Return True
        If SRight(cNev, 4) = "NYRT" Then Return True
        If SRight(cNev, 3) = "ZRT" Then Return True
        If InStr(cNev, UCase("Működő Részvénytársaság")) > 0 Then Return True
        If InStr(cNev, ".KFT") > 0 Then Return True
        If InStr(cNev, ".BT") > 0 Then Return True
        If InStr(cNev, " KFT") > 0 Then Return True
        If InStr(cNev, " BT") > 0 Then Return True
        If InStr(cNev, " KFT.") > 0 Then Return True
        If InStr(cNev, " BT.") > 0 Then Return True
        If InStr(cNev, " E.V.") > 0 Then Return True
        ' Dots are stripped before the suffix checks, so "ALFA LTD." becomes "ALFA LTD" and
        ' matches " LTD".
        cNev = Replace(cNev, ".", "")
        If SRight(cNev, 4) = " KFT" Then Return True
        If SRight(cNev, 3) = " BT" Then Return True
        If SRight(cNev, 4) = " LTD" Then Return True
        If SRight(cNev, 3) = " KG" Then Return True
        If SRight(cNev, 5) = " GMBH" Then Return True
        If InStr(cNev, " BETÉTI TÁRSASÁG") > 0 Then Return True
        If InStr(cNev, " BETETI TARSASAG") > 0 Then Return True
        If InStr(cNev, " KORLÁTOLT FEL") > 0 Then Return True
        If InStr(cNev, " KORLATOLT FEL") > 0 Then Return True
        If InStr(cNev, " E.V.") > 0 Then Return True
        If SRight(cNev, 3) = " EV" Then Return True
        If InStr(cNev, " SZÖVETSÉG") > 0 Then Return True
        If InStr(cNev, " EGYESÜLET") > 0 Then Return True
        If InStr(cNev, " ÖNKORM") > 0 Then Return True
    End Function
    ''' <summary>
    ''' Keeps only digits, then treats numbers starting with 06 or 36 followed by 20, 30 or 70 as
    ''' not landline. "+36 30 123 4567" becomes "36301234567" and returns False; an empty result
    ''' also returns False.
    ''' </summary>
    Public Function VezetekesTelefon(ByVal cTel As String) As Boolean
        cTel = CsakszamMaradhat(cTel, 50)
        If cTel = "" Then Return False
        If SLeft(cTel, 4) = "0620" Then Return False
        If SLeft(cTel, 4) = "0630" Then Return False
        If SLeft(cTel, 4) = "0670" Then Return False
        If SLeft(cTel, 4) = "3620" Then Return False
        If SLeft(cTel, 4) = "3630" Then Return False
        If SLeft(cTel, 4) = "3670" Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Upper-cases each character that follows a space and lower-cases the rest, so "kovács JÁNOS"
    ''' becomes "Kovács János". Hyphens do not trigger a capital: "nagy-tóth" becomes "Nagy-tóth".
    ''' </summary>
    Public Function KezdobetuNagyTobbiKicsi(ByVal cMit As String) As String
        If Strim(cMit, "", False) = "" Then Return ""
        Dim cs As String = ""
        Dim lNagy As Boolean = True
        Dim i As Integer
        For i = 1 To cMit.Length
            If lNagy Then
                cs = cs & UCase(Mid(cMit, i, 1))
            Else
                cs = cs & LCase(Mid(cMit, i, 1))
            End If
            lNagy = IIf(Mid(cMit, i, 1) = " ", True, False)
        Next
        KezdobetuNagyTobbiKicsi = cs
    End Function
    ''' <summary>
    ''' Walks the panel's group boxes from left to right. The first visible box stays where it is,
    ''' and each later visible box is placed 10 pixels after the previous visible one, closing the
    ''' gaps left by hidden boxes. Only Left changes.
    ''' </summary>
    Public Sub LathatoGroupBoxokBalraZarasa(ByVal pnl As Panel)
        Dim n = 0
        For Each g In pnl.Controls.OfType(Of GroupBox).OrderBy(Function(gb) gb.Location.X)
            If g.Visible Then
                If n = 0 Then
                    n = g.Left + g.Width + 10
                Else
                    g.Left = n
                    n += g.Width + 10
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds the field list for the generic master-data editor over pt_v_t_ugyfel_szerzodes. When
    ''' cSqlTableName_InsertInto is empty, the user picks the customer in a required combo box.
    ''' Otherwise the customer field is hidden and the form's filter and insert tables are set from
    ''' the arguments.
    ''' </summary>
    Public Sub UgyfelSzerzodesek(ByVal frmOwner As frm_t_Ugyfel, cSqlTableName_Where As String, cSqlTableName_InsertInto As String, ByVal oSender As Object)
        Dim fr As New frm_t_Torzskarbantarto
        Dim Elem As frm_t_Torzskarbantarto.FormInputElem = Nothing
        fr.Usr_lbl_leiras.Szoveg = R(frm_Main_ref.ÜgyfélSzerződésekToolStripMenuItem.Text)
        If cSqlTableName_InsertInto = "" Then
            Elem.cText = "Számlázási név" : Elem.cKontroll = 9 : Elem.cComboboxKeresovelTipus = 0 : Elem.cComboBox_SqlIdCel = "pt_t_ugyfel_id"
            Elem.lElrejteniAdatlapon = False : Elem.lKotelezo = True
        Else
            Elem.cText = "Számlázási név" : Elem.lElrejteniAdatlapon = True : fr.cSqlTableName_Where = cSqlTableName_Where : fr.cSqlTableName_InsertInto = cSqlTableName_InsertInto
        End If
        fr.AddFormInputElem(Elem)
        ' Elem is reused for every field, so any setting not reassigned carries over to the next
        ' field. For example, lKotelezo = True from "Szerződés száma" stays set for "Szolgáltatás"
        ' and "Érvényesség első napja".
        Elem.cText = "Ügyfél ID" : Elem.lElrejteniAdatlapon = True : fr.AddFormInputElem(Elem)
        Elem.cText = "Számlázási ország" : Elem.cKontroll = 2 : Elem.lElrejteniAdatlapon = True : fr.AddFormInputElem(Elem)
        Elem.cText = "Számlázási irányítószám" : Elem.cKontroll = 2 : Elem.lElrejteniAdatlapon = True : fr.AddFormInputElem(Elem)
        Elem.cText = "Számlázási település" : Elem.cKontroll = 2 : Elem.lElrejteniAdatlapon = True : fr.AddFormInputElem(Elem)
        Elem.cText = "Számlázási cím" : Elem.cKontroll = 2 : Elem.lElrejteniAdatlapon = True : fr.AddFormInputElem(Elem)

        Elem.cText = "Szerződés száma" : Elem.cKontroll = 2 : Elem.nTextBox_Maxlength = 20 : Elem.cTooltip = "Az adott szerződést azonosító sorszám." : Elem.lKotelezo = True : Elem.lEgyediErtek = True : Elem.lNyelvekEngedve = False : fr.AddFormInputElem(Elem)
        Elem.cText = "Szolgáltatás" : Elem.cKontroll = 9 : Elem.cComboboxKeresovelTipus = 2 : Elem.cComboBox_SqlIdCel = "pt_t_tetel_id Szolgáltatás" : Elem.cTooltip = "Szolgáltatás kiválasztása amelyre a szerződés vonatkozik." : Elem.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList : fr.AddFormInputElem(Elem)
        Elem.cText = "Érvényesség első napja" : Elem.cKontroll = 8 : Elem.cTooltip = "A szerződés ettől a naptári naptól érvényes." : fr.AddFormInputElem(Elem)
        Elem.cText = "Számlázási időszak első napja" : Elem.lKotelezo = True : Elem.cKontroll = 8 : Elem.cTooltip = "Ettől a naptári nap után számlázandó, csoportos számlázás modul figyelembe veszi." : fr.AddFormInputElem(Elem)
        Elem.cText = "Számlázási időszak utolsó napja" : Elem.cKontroll = 8 : Elem.cTooltip = "Ezután a naptári nap után nem számlázandó, csoportos számlázás modul figyelembe veszi." : fr.AddFormInputElem(Elem)
        Elem.cText = "Szolgáltatás helye" : Elem.cKontroll = 11 : Elem.lKotelezo = False : Elem.cTooltip = "Szerződéshez kapcsolódó egyéb címadat, pl.: őrzés helye, telepítés helye, stb." : fr.AddFormInputElem(Elem)
        Elem.cText = "Megjegyzés" : Elem.cKontroll = 2 : Elem.lTextBox_MultiLine = True : Elem.cTooltip = "Szerződés rövid leírása, nem kötelező." : fr.AddFormInputElem(Elem)

        Elem.cText = "id" : fr.AddFormInputElem(Elem)

        fr.cSqlTableName = "pt_v_t_ugyfel_szerzodes"
        ' The main form is the owner when frmOwner is Nothing.
        ShowForm(fr, fr.ToolTip1, IIf(IsNothing(frmOwner), frm_Main_ref, frmOwner), oSender, False, True)

    End Sub
    ''' <summary>
    ''' Returns the SHA-256 of the file's contents as 64 upper-case hexadecimal characters, two per
    ''' byte.
    ''' </summary>
    Public Function FajlSha256Lenyomat(ByVal cFileNeve As String) As String
        Dim Shaa As System.Security.Cryptography.SHA256
        Shaa = System.Security.Cryptography.SHA256.Create()

        Dim s As System.IO.FileStream = New System.IO.FileStream(cFileNeve, IO.FileMode.Open, IO.FileAccess.Read)
        s.Position = 0
        Dim Res As Byte()
        Res = Shaa.ComputeHash(s)
        s.Close()
        Dim Retval = ""
        Dim i As Integer
        Dim sb As New StringBuilder()
        For i = 0 To Res.Length - 1
            sb.Append(Res(i).ToString("X2"))
        Next
        Retval += sb.ToString()
        Return Retval
    End Function
    ''' <summary>
    ''' Every character of the trimmed Barcode must be a digit, since each one goes through CInt.
    ''' Positions are counted from the left, with odd positions weighted 3. For "123": Sum1 =
    ''' (1+3)*3 = 12, Sum2 = 2, Total = 14, and the check digit is 10 - 4 = 6.
    ''' </summary>
    Public Function Mod10CheckDigit(ByVal Barcode As String) As Integer
        Dim i As Integer, Sum1 As Integer, Sum2 As Integer, Total As Integer

        '1. Jelentése: Páratlan helyeken lévı karakterek összegének meghatározása
        '2. Jelentése: A kapott számot meg kell szorozni 3-mal
        '3. Jelentése: Páros helyeken lévı karakterek összegének meghatározása
        '4. Jelentése: A 2. és a 3. lépés eredményének összeadása
        '5. Jelentése: Kivonás a 10 szám és az [4] pont végeredményének
        '6. Jelentése: Ha az eredmény 10 akkor az ellenırzı szám a 0

        Barcode = Trim$(Barcode)

        ' The odd-position sum uses positions 1, 3, 5 and so on of the string.
        Sum1 = 0
        For i = 1 To Len(Barcode) Step 2
            Sum1 = Sum1 + CInt(Mid$(Barcode, i, 1))  ' összegzés a páratlan helyeken levő értékekkel
        Next
        Sum1 = Sum1 * 3 ' előző eredmény *3

        Sum2 = 0
        ' The even-position sum uses positions 2, 4, 6 and so on.
        For i = 2 To Len(Barcode) Step 2
            Sum2 = Sum2 + CInt(Mid$(Barcode, i, 1))  ' összegzés a páros  helyeken levő értékekkel
        Next

        '4) A 2. és a 3. lépés eredményének összeadása
        Total = Sum1 + Sum2

        '5-6) Kivonás a 10-bıl és a végeredmény kiíratása
        Mod10CheckDigit = 10 - IIf(CDbl(Right$(CStr(Total), 1)) = 0, 10, Right$(CStr(Total), 1))

    End Function

End Module
