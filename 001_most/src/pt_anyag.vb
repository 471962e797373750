' Gathers small shared helpers for the pt module: building and sending a packing notice email,
' opening the attachment and SMS forms, checking file size, NAV and SMS settings, sending and
' logging SMS, filtering strings, and reading tag values out of XML text. It also lays out rows of
' buttons and loads DBF or delimited text files into DataTables. Exchange rates come from a source
' named in settings, either the ECB data API over HTTP or the MNB SOAP service. Settings are read
' through RegRead_AB and EgyBeallitasVisszaolvasasaVezerloNeveAlapjan, and database work goes
' through SQL. Several functions catch errors with On Error and report them through HibaUz or
' MsgBox instead of throwing.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO
Imports System.Net
Imports System.IO
Imports Devart.Data.PostgreSql
Imports System.Net.Mime.MediaTypeNames
Imports System.Xml

Partial Module pt


    Public Sub CsomagolasOsszesitoEmailben(nPt_m_bizonylat_fej_id As Integer)

        ' Dolgozom is switched on here and switched off again on both exit paths before the email
        ' form is reached.
        Dolgozom(frm_Main_ref, True)

        Dim rsPt_v_m_bizonylat_fej As DataTable =
            SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)

        ' Any result other than exactly one header row ends the routine without sending.
        If rsPt_v_m_bizonylat_fej.Rows.Count <> 1 Then Dolgozom(frm_Main_ref, False) : Exit Sub

        Dim cTargy As String = ""
        Dim cSzoveg As String = ""

        ' The body template comes from settings and defaults to a thank-you line plus an <Adatok>
        ' placeholder, which is replaced below with the data block.
        cSzoveg = RegRead_AB("csomagertesito_email_szovege", "Köszönjük rendelését!" & vbCrLf & vbCrLf & "<Adatok>" & vbCrLf, True, 0)

        Dim cAdatok As String = ""

        cAdatok += "Csomagszám (futárcég oldalán): " & vbCrLf
        cAdatok += "Csomagok száma: " & rsPt_v_m_bizonylat_fej.Rows.Item(0).Item("Csomagolás csomagok száma") & vbCrLf
        ' The pallet flag is shown as Igen or Nem.
        cAdatok += "Raklapos: " & IIf(rsPt_v_m_bizonylat_fej.Rows.Item(0).Item("Csomagolás raklapos"), "Igen", "Nem") & vbCrLf
        cAdatok += "Rendelés sorszáma: " & rsPt_v_m_bizonylat_fej.Rows.Item(0).Item("Webes azonosító") & vbCrLf

        cAdatok += "Bruttó érték: " & PenzKiir(rsPt_v_m_bizonylat_fej.Rows.Item(0).Item("Bizonylat bruttó érték"), True) & " " & rsPt_v_m_bizonylat_fej.Rows.Item(0).Item("Pénznem") & vbCrLf
        cAdatok += "Fizetendő: " & PenzKiir(rsPt_v_m_bizonylat_fej.Rows.Item(0).Item("Hátralék"), True) & " " & rsPt_v_m_bizonylat_fej.Rows.Item(0).Item("Pénznem") & vbCrLf

        ' The placeholder is matched in three spellings, because Replace is case sensitive by
        ' default.
        cSzoveg = Replace(cSzoveg, "<Adatok>", cAdatok)
        cSzoveg = Replace(cSzoveg, "<ADATOK>", cAdatok)
        cSzoveg = Replace(cSzoveg, "<adatok>", cAdatok)

        cTargy = "Az ön " & rsPt_v_m_bizonylat_fej.Rows(0).Item("Webes azonosító") & " számú rendeléshez tartozó csomagot ma feladtuk!"

        ' This is a position inside cAdatok, which begins with the 30-character label. InStr gives
        ' 1, so the value is 1 + 30 + 1 = 32: the character just past the label and its trailing
        ' space.
        Dim liszt1_kezdet As Integer = InStr(cAdatok, "Csomagszám (futárcég oldalán):") + ("Csomagszám (futárcég oldalán):").Length + 1

        Dolgozom(frm_Main_ref, False)

        ' The customer email from the header row is the only recipient.
        EgyBizonylatKuldeseEmailben(nPt_m_bizonylat_fej_id, {CStr(rsPt_v_m_bizonylat_fej.Rows.Item(0).Item("Ügyfél email"))}, False, cSzoveg, False, True, cTargy, liszt1_kezdet)


    End Sub


    ''' <summary>
    ''' Passes the window title, the name prefix and the optional customer or item id to the
    ''' attachment form before showing it. Zero means the id was not given.
    ''' </summary>
    Sub CsatoltFileok(cAblakCime As String, cMegnevezesPrefix As String, Optional nPt_t_ugyfel_id As Integer = 0, Optional nPt_t_tetel_id As Integer = 0)

        Dim ofrmCsatoltFileok As New frm_x_CsatoltFileok
        ofrmCsatoltFileok.Text = cAblakCime
        ofrmCsatoltFileok.nPt_t_tetel_id = nPt_t_tetel_id
        ofrmCsatoltFileok.nPt_t_ugyfel_id = nPt_t_ugyfel_id
        ofrmCsatoltFileok.cMegnevezesPrefix = cMegnevezesPrefix

        ShowForm(ofrmCsatoltFileok, Nothing, Nothing, Nothing, True, True)

    End Sub


    Function FajlMereteIktathato(cFileName As String) As Boolean

        Dim oFileInfo As New System.IO.FileInfo(cFileName)

        ' The setting is in megabytes and is turned into bytes. For example, 10 gives 10 * 1024 *
        ' 1024 = 10485760.
        Dim nMaxFileMeretByte As Integer = Sval(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_IktatasMaximalisFileMeretMb", "")) * 1024 * 1024
        ' An empty or zero setting means 16 megabytes, the first choice of the settings form.
        If nMaxFileMeretByte = 0 Then nMaxFileMeretByte = 16 * 1024 * 1024

        ' A file exactly at the limit still passes, because the test is strictly greater.
        If oFileInfo.Length > nMaxFileMeretByte Then
            ' The limit is shown in megabytes, with two decimals.
            MsgBox(x("A kiválasztott fájl mérete nagyobb mint a beállított maximális:") & " " & Format(nMaxFileMeretByte / 1024 / 1024, "### ### ### ##0.00") & " " & x("megabyte:") & vbCrLf & cFileName, MsgBoxStyle.Exclamation, Nothing)
            Return False
        Else
            Return True
        End If

    End Function


    ''' <summary>
    ''' Each character is upper-cased only for the test and is kept in its own case. For example,
    ''' "Ab-1 é" gives "Ab1". Extra allowed characters are tested against the upper-cased character.
    ''' </summary>
    Public Function CsakSzamEsBetuMaradhat(c As String, Optional cMaradhatMegKarakterek As String = "") As String

        'Csak a számjegyeket és az angol ábécé betűit hagyja meg
        '(a megadott további karakterek kivételével) minden mást kiszűr, úgymint:
        '    szóköz, vessző, pont, ékezetes betűk stb...

        Dim a As Integer

        CsakSzamEsBetuMaradhat = ""
        Dim c_we_mit As String = "0123456789QWERTZUIOPASDFGHJKLYXCVBNM" & cMaradhatMegKarakterek

        For a = 0 To c.Length - 1
            If InStr(c_we_mit, UCase(c(a))) > 0 Then
                CsakSzamEsBetuMaradhat += c(a)
            End If
        Next

    End Function


    ''' <summary>
    ''' Returns True in every case.
    ''' </summary>
    Public Function NavRendszereElerheto() As Boolean

        NavRendszereElerheto = True
        Return True

    End Function


    ''' <summary>
    ''' Either the live or the test user name being set counts as configured. The message builds the
    ''' menu path from the current menu item texts.
    ''' </summary>
    Public Function NavOnlineSzamlaValamiBeallitva(Optional lSilent As Boolean = False)

        If RegRead_AB("OnlineNav2018_FelhasznaloNev", "", True, 0) <> "" Or RegRead_AB("OnlineNav2018_FelhasznaloNev_teszt", "", True, 0) <> "" Then
            Return True
        End If

        If lSilent = False Then
            MsgBox("NAV Online Számla belépési adatok hiányoznak." & vbCrLf &
                   "Beállítás ebben a menüpontban szükséges: " & frm_Main_ref.FájlToolStripMenuItem.Text & " / " & frm_Main_ref.AdatátadásNAVNyomtatványkitöltőhözToolStripMenuItem.Text & " / " & frm_Main_ref.OnlineSzámlarendszerBejelentkezésiAdataiToolStripMenuItem.Text, MsgBoxStyle.Exclamation, Nothing)
        End If

        Return False

    End Function


    ''' <summary>
    ''' Takes the text between the first opening tag and the next closing tag, then trims it. For
    ''' "&lt;a&gt; 5 &lt;/a&gt;" and name "a": p = 1, the text from position 4 is " 5 &lt;/a&gt;",
    ''' the closing tag gives p = 2, and the result is "5". A missing closing tag gives a negative
    ''' length, Mid raises an error, and the result is "".
    ''' </summary>
    Function XmlbolEgyErtekKiolvas(cXmlAdat As String, cErtekNeve As String) As String

        On Error GoTo HIBA

        XmlbolEgyErtekKiolvas = ""
        Dim p As New Integer

        ' Megkeresi a kezdőértéket
        p = InStr(cXmlAdat, "<" & cErtekNeve & ">")
        Dim cAdat As String = Mid(cXmlAdat, p + cErtekNeve.Length + 2)

        ' Lezáró érték levágása
        p = InStr(cAdat, "</" & cErtekNeve & ">") - 1
        cAdat = Mid(cAdat, 1, p)

        XmlbolEgyErtekKiolvas = Trim(cAdat)

        Exit Function

HIBA:
        Return ""

    End Function


    ''' <summary>
    ''' The date is formatted as given, not converted, so the caller passes a UTC value for the Z
    ''' suffix to hold. The output shape is yyyy-MM-ddTHH:mm:ss.fffZ.
    ''' </summary>
    Public Function XmlUtcTimeStamp(d As Date) As String

        XmlUtcTimeStamp = ""
        XmlUtcTimeStamp += Format(d, "yyyy-MM-dd")
        XmlUtcTimeStamp += "T"
        XmlUtcTimeStamp += Format(d, "HH:mm:ss.fff")
        XmlUtcTimeStamp += "Z"

    End Function


    ''' <summary>
    ''' Matches by substring after upper-casing, so Hungarian, English and German country names all
    ''' count.
    ''' </summary>
    Public Function MagyarOrszag(cOrszagNeve As String) As Boolean

        cOrszagNeve = UCase(cOrszagNeve)

        If InStr(cOrszagNeve, "MAGYAR") > 0 Then Return True
        If InStr(cOrszagNeve, "HUNG") > 0 Then Return True
        If InStr(cOrszagNeve, "UNGAR") > 0 Then Return True

        Return False

    End Function


    Public Function String2TelszamString(cTel As String) As String
        Return CsakszamMaradhat(cTel, 50)
    End Function


    ''' <summary>
    ''' The given phone number becomes the combo box's only preset item. Returns True only when the
    ''' form closes with OK.
    ''' </summary>
    Public Function SmsSzovegBekeresEsKuldes(fOwner As Form, oTooltip As ToolTip, Optional ctel As String = "", Optional cUzenet As String = "", Optional nPt_t_ugyfel_id As Integer = 0) As Boolean

        Dim ofrmSmsSzovegBekeresEsKuldes As New frm_x_SmsSzovegBekeresEsKuldes
        ofrmSmsSzovegBekeresEsKuldes.Text = "SMS küldés"

        ofrmSmsSzovegBekeresEsKuldes.cmb_Telefonszam.Items.Add(ctel)
        ofrmSmsSzovegBekeresEsKuldes.txt_SmsSzovege.Text = cUzenet
        ofrmSmsSzovegBekeresEsKuldes.nPt_t_ugyfel_id = nPt_t_ugyfel_id

        If ShowForm(ofrmSmsSzovegBekeresEsKuldes, oTooltip, fOwner, Nothing, True, True) = Windows.Forms.DialogResult.OK Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Returns False when the SMS module is absent, without a message. With the module present, the
    ''' provider setting is compared with the translated "Nincs" value.
    ''' </summary>
    Public Function SmsKuldesBeallitva(Optional lSilent As Boolean = False) As Boolean

        If VanIlyenModul(nModul_SmsKuldo, False) Then
            If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_SmsSzolgaltato", "") = x("Nincs") Then
                If lSilent = False Then
                    MsgBox("SMS küldés nincs beállítva a Fájl / Beállítás / Email SMS fülön!", MsgBoxStyle.Exclamation, Nothing)
                End If
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If

    End Function


    Public Function SmsKuldes(cTel As String, cUzenet As String, nPt_t_ugyfel_id As Integer) As Boolean

        Dim oBipKampany As New cls_bipkampany

        ' Strim runs first so that the leading "+" test below sees the first non-space character.
        cTel = Strim(cTel, "", False)
        'A szám eleji pluszt megtartom, a szóközöket levágom, egyébként kiirtom
        'a karaktert, mert kizárólag számot küldünk a bip felé
        If SLeft(cTel, 1) <> "+" Then
            cTel = String2TelszamString(cTel)
        End If

        Dim cFelhasznaloneve As String = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_SmsEmailFelhasznalonev", "")
        Dim cJelszo As String = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_SmsJelszo", "")

        If oBipKampany.SmsKuldes(cFelhasznaloneve, cJelszo, cTel, cUzenet) Then

            ' A log row is written only after the send succeeds. It stores the message, the number
            ' and the customer id, and takes the user id from the first row of
            ' dtPt_v_t_felhasznalo.
            SQL.Sql2Execute("INSERT INTO pt_sms_naplo SET [Üzenet szövege]='" & SqlT(cUzenet, -1, -1) & "',[Telefonszám]='" & SqlT(cTel, -1, -1) & "',[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows.Item(0).Item("id") & "," &
                            "[pt_t_ugyfel_id]=" & nPt_t_ugyfel_id, False, -1, True, 60, -1, "", "id")

            Return True

        End If

        Return False

    End Function


    ''' <summary>
    ''' The template name is used as a column name of the single-row template table.
    ''' </summary>
    Public Function Sablonszoveg(cSablonszovegNeve As String) As String

        On Error GoTo HIBA

        Dim rs As DataTable = SQL.Sql2DataTable("SELECT [" & cSablonszovegNeve & "] FROM pt_t_sz_sablonszoveg LIMIT 1")

        Return Strim(rs.Rows(0).Item(cSablonszovegNeve))

' On any error the message is shown and the function ends without a Return, so the result is
' Nothing.
HIBA:
        HibaUz("Sablonszöveg lekérése nem sikerült!", Err.GetException)

    End Function


    ''' <summary>
    ''' The first loop records every button's original Left and hides disabled buttons together with
    ''' their labels. The second loop walks from the last button to the first and gives each visible
    ''' one the next free slot from the right.
    ''' </summary>
    Public Sub GombokTomoriteseJobbra(aGombok() As Button)

        ' Gombokat egymás után Buttonokat jobbra tömöríti
        ' A gombok Tag property-je mondja meg, hogy melyik label-hez vannak konkrétan hozzákötve

        Dim nGombBalBal() As Integer

        Dim nGombCounter As Integer = 0
        ReDim nGombBalBal(UBound(aGombok))

        ' The positions are saved before anything moves, so the slots stay the original layout.
        For nIndex As Integer = 0 To UBound(aGombok)

            nGombBalBal(nIndex) = aGombok(nIndex).Left

            If Not aGombok(nIndex).Enabled Then

                aGombok(nIndex).Visible = False

                If Strim(aGombok(nIndex).Tag, "", False) <> "" Then
                    CType(aGombok(nIndex).Parent.Controls(aGombok(nIndex).Tag), Label).Visible = False
                End If

            End If

        Next

        For nIndex As Integer = UBound(aGombok) To 0 Step -1

            If aGombok(nIndex).Visible Then
                nGombCounter += 1
                ' The nth visible button counted from the end takes slot 6 - n. With six buttons
                ' and index 5 disabled, index 4 moves to slot 5's position, index 3 to slot 4's,
                ' and so on, which closes the gap to the right.
                aGombok(nIndex).Left = nGombBalBal(6 - nGombCounter)

                If Strim(aGombok(nIndex).Tag, "", False) <> "" Then
                    Dim oLabel As Label = CType(aGombok(nIndex).Parent.Controls(aGombok(nIndex).Tag), Label)
                    ' If Tag names no control, the lookup yields Nothing and setting Left throws.
                    ' The warning is shown only when Fejlesztes() is true.
                    Try
                        oLabel.Left = aGombok(nIndex).Left
                    Catch ex As Exception
                        If Fejlesztes() Then
                            MsgBox("A(z) " & aGombok(nIndex).Name & " gomb Tag tulajdonsága nem létező labelre van állítva.", MsgBoxStyle.Critical, Nothing)
                        End If
                    End Try
                End If

            End If

        Next

    End Sub


    ''' <summary>
    ''' Returns True when the file is missing or was deleted, and False when deletion raises any
    ''' error.
    ''' </summary>
    Function FileTorol(cFileName As String) As Boolean

        On Error GoTo HIBA

        If System.IO.File.Exists(cFileName) Then

            System.IO.File.Delete(cFileName)

        End If

        Return True

HIBA:
        Err.Clear()
        Return False

    End Function


    ''' <summary>
    ''' Jet opens the folder as the database and treats each DBF file as a table, so the data source
    ''' is the directory and the table name is the file name without its extension.
    ''' </summary>
    Public Function Dbf2DataTable(cDbfFileNeveUtvonallal As String) As DataTable

        On Error GoTo HIBA

        Dim cFileName As String = Path.GetDirectoryName(cDbfFileNeveUtvonallal)
        Dim c As String = Path.GetFileName(cDbfFileNeveUtvonallal)
        Dim cFileNeveKiterjesztesNelkul As String = Path.GetFileNameWithoutExtension(cDbfFileNeveUtvonallal)

        Dim dt As New DataTable
        Dim con As New OleDb.OleDbConnection
        Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & cFileName & ";Extended Properties=dBase IV"

        con = New OleDb.OleDbConnection(connectionString)

        If con.State = ConnectionState.Closed Then
            con.Open()
        End If

        Dim oOleDbAdapter As OleDb.OleDbDataAdapter
        Dim cmd As New OleDb.OleDbCommand("SELECT * FROM " & cFileNeveKiterjesztesNelkul, con)
        oOleDbAdapter = New OleDb.OleDbDataAdapter
        oOleDbAdapter.SelectCommand = cmd
        oOleDbAdapter.Fill(dt)

        con.Dispose()

        Return dt

' The connection is disposed, the error is reported with the file path, and Nothing is returned.
HIBA:
        If con IsNot Nothing Then con.Dispose()
        HibaUz("DBF állomány felolvasása sikertelen. File neve: " & cDbfFileNeveUtvonallal, Err.GetException)
        Return Nothing

    End Function


    ''' <summary>
    ''' The whole file is read and split on Environment.NewLine. The first line gives the column
    ''' names, and each later line becomes one row of string values.
    ''' </summary>
    Public Function Txt2DataTable(cTxtFileNeveUtvonallal As String, Optional cMezoElvalasztoKarakter As String = ";") As DataTable

        ' Class-being rakható
        ' Értelmezése: Az első sor lesz a header DataTable-ben
        ' A többi sor az értékek az egyes oszlopokban

        Dim cFajlTartalma As String = String.Empty
        ' This is always True here, so the column-name branches that use it always take the header
        ' form.
        Dim lVanHeader As Boolean = True
        Dim rs As New DataTable

        cFajlTartalma = IO.File.ReadAllText(cTxtFileNeveUtvonallal)

        Dim cSorok() As String = cFajlTartalma.Split({Environment.NewLine}, StringSplitOptions.None)

        ' Add columns
        For nIndex As Integer = 0 To cSorok(0).Split(cMezoElvalasztoKarakter).Length - 1

            ' Add header as a column
            Dim cColumnName As String = cSorok(0).Split(cMezoElvalasztoKarakter)(nIndex)

            rs.Columns.Add(If(lVanHeader, cColumnName, "column" & nIndex + 1))

        Next

        ' Loop rows
        For nRow As Integer = If(lVanHeader, 1, 0) To cSorok.Length - 1

            'Add row
            Dim nSorUjIndex As DataRow = rs.NewRow()

            ' Loop columns
            For nIndex As Integer = 0 To cSorok(nRow).Split(cMezoElvalasztoKarakter).Length - 1

                ' Add value to column
                If nIndex <= rs.Columns.Count - 1 Then
                    nSorUjIndex(nIndex) = cSorok(nRow).Split(cMezoElvalasztoKarakter)(nIndex)
                Else
                    ' With a header, the reported number is the data row number. For example, the
                    ' file's third line (nRow = 2) is reported as row 2.
                    Throw New Exception("The number of columns on row " &
                             nRow + If(lVanHeader, 0, 1) & " is greater than the amount of columns in the " & If(lVanHeader, "header.", "first row."))
                End If

            Next

            'Add row to DataTable
            rs.Rows.Add(nSorUjIndex)

        Next

        Return rs

    End Function


    ''' <summary>
    ''' The rate source comes from settings and defaults to MNB. Any other value returns 0.
    ''' </summary>
    Public Function ArfolyamLekeres(dDatum As Date, cPenznem As String, Optional lSilent As Boolean = False) As Single

        Dim cArfolyamForras As String = RegRead_AB("ArfolyamForras", "MNB", True, 0)

        Select Case cArfolyamForras

            Case "MNB"

                Return ArfolyamLekeresMNB(dDatum, cPenznem, lSilent, "")

            Case "EKB"

                Return ArfolyamLekeresEKB(dDatum, cPenznem, lSilent)

        End Select

        Return 0

    End Function


    Function ArfolyamLekeresEKB(dDatum As Date, cPenznem As String, Optional lSilent As Boolean = False) As Single

        On Error GoTo HIBA

        ' Both codes are upper-cased, so case differences between the request and the company's
        ' bookkeeping currency do not matter.
        cPenznem = If(cPenznem, "").ToUpperInvariant
        Dim csz_penznem As String = CStr(drPt_t_cegadatok.Item("Könyvvezetés pénznem")).ToUpperInvariant

        If cPenznem = "" OrElse csz_penznem = "" Then
            ' Nincs meg valamelyik
            Return 0
        End If

        ' A currency equal to the bookkeeping currency needs no lookup and has rate 1.
        If cPenznem = csz_penznem Then
            Return 1
        End If

        Dim dd As String = Format(dDatum, "yyyy-MM-dd")
        ' One daily series is asked for, with the start and end set to the same date. The
        ' bookkeeping currency is first in the key and the requested currency second.
        Dim url As String = "https://data-api.ecb.europa.eu/service/data/EXR/D." &
            csz_penznem & "." & cPenznem & ".SP00.A?startPeriod=" & dd & "&endPeriod=" & dd

        Dim webClient As New WebClient
        Dim r As New StreamReader(webClient.OpenRead(url))
        Dim xml As String = r.ReadToEnd
        r.Dispose()
        webClient.Dispose()

        ' The rate is read as text from the ObsValue value attribute, without an XML parser. No
        ' observation for that day returns 0.
        Dim p As Integer = InStr(xml, "<generic:ObsValue value=")

        If p = 0 Then
            Return 0
        End If

        ' The marker is 24 characters long, so p + 24 lands on the opening quote and p + 25 is the
        ' first digit. For example, value="1.08" leaves 1.08" here.
        Dim cAdatResz As String = Mid(xml, p + "<generic:ObsValue value=".Length + 1)

        p = InStr(cAdatResz, """")

        If p = 0 Then
            Return 0
        End If

        cAdatResz = Mid(cAdatResz, 1, p - 1)

        Return Sval(cAdatResz)

HIBA:
        ' The reader and client are disposed on the error path as well, and the message shows the
        ' URL unless lSilent is set.
        If r IsNot Nothing Then r.Dispose()
        If webClient IsNot Nothing Then webClient.Dispose()
        If Not lSilent Then
            HibaUz("Árfolyam lekérdezése EKB rendszeréből sikertelen. URL:" & vbCrLf & url, Err.GetException, False, False, False, "")
        End If

        Return 0

    End Function


    ''' <summary>
    ''' Same text parsing as ArfolyamLekeresEKB, but the base currency is fixed as HUF in the series
    ''' key. There is no equal-currency check.
    ''' </summary>
    Function ArfolyamLekeresEKB_20251120ig(dDatum As Date, cPenznem As String, Optional lSilent As Boolean = False) As Single

        On Error GoTo HIBA

        Dim nEredmeny As Single = 0

        Dim dd = Format(dDatum, "yyyy-MM-dd")
        Dim url As String = "https://data-api.ecb.europa.eu/service/data/EXR/D.HUF." &
            cPenznem & ".SP00.A?startPeriod=" & dd & "&endPeriod=" & dd

        Dim webClient As New WebClient
        Dim r As New StreamReader(webClient.OpenRead(url))
        Dim xml As String = r.ReadToEnd
        r.Dispose()
        webClient.Dispose()

        Dim p As Integer = InStr(xml, "<generic:ObsValue value=")
        If p = 0 Then Return 0
        Dim cAdatResz As String = Mid(xml, p + "<generic:ObsValue value=".Length + 1)

        p = InStr(cAdatResz, """")
        ' A missing closing quote makes p - 1 negative, so Mid raises an error and the function
        ' returns 0 through HIBA.
        cAdatResz = Mid(cAdatResz, 1, p - 1)

        Return Sval(cAdatResz)

HIBA:
        If r IsNot Nothing Then r.Dispose()
        If webClient IsNot Nothing Then webClient.Dispose()
        If Not lSilent Then
            HibaUz("Árfolyam lekérdezése MKB rendszeréből sikertelen, URL:" & vbCrLf & url, Err.GetException, False, False, False, "")
        End If

        Return 0

    End Function


    Function ArfolyamLekeresMNB_20250825ig(dDatum As Date, cPenznem As String, Optional lSilent As Boolean = False) As Single

        On Error GoTo HIBA

        ' Uses the generated MNB SOAP client. Start and end are the same day, in the service's
        ' yyyy.MM.dd. format.
        Dim MNBArfolyamServiceSoapImpl = New hu.mnb.www.MNBArfolyamServiceSoapImpl()

        Dim mNBExchangeRatesRequestBody As hu.mnb.www.GetExchangeRatesRequestBody = New hu.mnb.www.GetExchangeRatesRequestBody()
        Dim sData = Format(dDatum, "yyyy.MM.dd.")
        mNBExchangeRatesRequestBody.startDate = sData
        mNBExchangeRatesRequestBody.endDate = sData
        mNBExchangeRatesRequestBody.currencyNames = cPenznem

        Dim mNBExchangeRatesResponseBody As hu.mnb.www.GetExchangeRatesResponseBody = MNBArfolyamServiceSoapImpl.GetExchangeRates(mNBExchangeRatesRequestBody)
        Dim cResult As String = mNBExchangeRatesResponseBody.GetExchangeRatesResult

        Dim xml As XmlDocument = New XmlDocument()
        xml.LoadXml(cResult)

        ' The whole text content of the returned XML is read as the rate. This works because the
        ' request names one currency and one day.
        Dim nIndex As Single = Sval(xml.InnerText)

        Return nIndex

HIBA:
        If Not lSilent Then
            HibaUz(x("Árfolyam lekérdezés nem sikerült."), Err.GetException, False, True, False, "")
        End If

        Err.Clear()

        Return 0

    End Function


End Module
