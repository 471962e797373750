''' <summary>
''' Fetches or receives a plain-text invoice and unpacks it into the nested Bizonylat structure; in
''' the text each value follows a bracketed tag such as [_VEVONEVE], and each line item opens with
''' [TERMEK]. Lekeres fetches the text over HTTP, normalises its line breaks, checks the
''' [FILE_ELEJE]/[FILE_VEGE] frame and hands it to SzamlaSztring2Strikturaba, which can also be
''' called directly with text from elsewhere. That parser fills customer, header and item fields one
''' tag at a time through EgyAdat, which reads the shared cAdatok string, so cAdatok must hold the
''' text before any EgyAdat call. Tags whose name begins with an underscore are required, and the
''' shared lSilent and cUzenet fields decide whether a missing one raises an error or comes back as
''' a False result from the parser.
''' </summary>
Public Class cls_WebesAdatatvetel
    ''' <summary>
    ''' Holds the whole response or input text that EgyAdat reads; Lekeres and
    ''' SzamlaSztring2Strikturaba both overwrite it before parsing.
    ''' </summary>
    Public cAdatok As String = ""

    ''' <summary>
    ''' Set by Lekeres and copied into SzamlaParameterek.cWebesAzonosito at the start of parsing,
    ''' where the WEBES_AZONOSITO tag later overwrites it.
    ''' </summary>
    Dim cWebesAzonosito As String = ""
    ''' <summary>
    ''' Copied from the parser's lSilent_ argument; EgyAdat reads it to choose between raising an
    ''' error and recording the message in cUzenet.
    ''' </summary>
    Dim lSilent As Boolean = False
    ''' <summary>
    ''' Written by EgyAdat in silent mode when a required tag is missing; a non-blank value at the
    ''' end of SzamlaSztring2Strikturaba turns the parse result into False.
    ''' </summary>
    Dim cUzenet As String

    ''' <summary>
    ''' Whole parsed document: customer, header parameters, the item array and the URL the text came
    ''' from.
    ''' </summary>
    Public Structure EgeszBizonylat

        Dim Vevo As Vevo
        Dim SzamlaParameterek As SzamlaParameterek
        Dim Tetelek() As Tetel

        Dim cLekertUrl As String
        Dim cBeolvasottFileNeve As String
        Dim lAlapertelmezettZaroszovegHozzaAdasa As Boolean
        Dim lLetezoUgyfeletNeModositsa As Boolean

    End Structure

    ''' <summary>
    ''' One line item, filled from the tags between one [TERMEK] line and the next.
    ''' </summary>
    Public Structure Tetel

        Dim nPt_sz_bejelentetthiba_raforditas_id As Integer

        Dim cMegnevezes As String
        Dim cMegjegyzes As String
        Dim cCikkszam As String
        Dim cVevoOldaliCikkszam As String
        Dim cVonalkod As String
        Dim cVtszSzj As String
        Dim cAfaKulcs As String
        Dim cMertekegyseg As String
        Dim nMennyiseg As Double
        Dim cRaktarNeveKiadashoz As String
        Dim nEgysegarNetto As Double
        Dim nPt_t_tetel_id As Integer
        Dim cFokonyviSzam_Belfoldre As String
        Dim cFokonyviSzam_Kulfoldre As String

    End Structure

    Structure SzamlaParameterek


        Dim nPt_t_sz_szerviz_id As Integer
        Dim cBizonylatTipusa As String
        Dim cBizonylatMegjegyzes As String
        Dim cTombElnevezese As String
        Dim cFizetesiMod As String
        Dim dTeljesitesDatuma As Date
        Dim dFizetesiHatarido As Date
        Dim cPenznem As String
        Dim cElsodlegesNyelv As String
        Dim cMasodlagosNyelv As String
        Dim nArfolyam As Single
        Dim lSorszamVisszajelzes As Boolean
        Dim cBizonylatZaroSzoveg As String
        Dim cFejlecSzoveg As String
        Dim cEmailSzovegeKuldeshez As String
        Dim cEmailTargyKuldeshez As String
        Dim cWebesAzonosito As String
        Dim dKelt As Date
        Dim cRendelesSorszama As String
        Dim dSzallitasiHatarido As Date
        Dim lNYOMTATAS_AZONNAL As Boolean
        Dim lNYOMTATAS_UTAN_MASOLATOT_IS_NYOMTASSON As Boolean
        Dim cSZAMLA_ELKULDES_EMILBEN As String
        Dim lNyomtatasUtanKilepes As Boolean
        Dim lEszamla As Boolean
        Dim dSZAMLAZOTT_IDOSZAK_TOL As Date
        Dim dSZAMLAZOTT_IDOSZAK_IG As Date
        Dim cBANK_SZAMLASZAM As String
        Dim cBANK_NEVE As String
        Dim cBANK_IBAN As String
        Dim cBANK_SWIFT As String
        Dim nBruttoErtek As Double

    End Structure

    ''' <summary>
    ''' Billing address, postal address (a copy of the billing address when no VEVOPOSTACIM is
    ''' given) and other customer data.
    ''' </summary>
    Structure Vevo
        Dim SzamlazasiCim As NevEsCim
        Dim PostazasiCim As NevEsCim
        Dim EgyebVevoAdatok As EgyebvevoAdatok

    End Structure

    Public Structure EgyebvevoAdatok
        Dim cAdoszam As String
        Dim cAdoszam_csoportazonosito As String
        Dim cAdoszam_kozossegi As String
        Dim cUgyfelkod As String
        Dim cEmail As String
        Dim cFax As String
        Dim cTel As String
        Dim cKapcsolattarto As String

        Dim cBankszamlaszam As String
        Dim cIBAN As String
        Dim cSWIFT As String
        Dim cBankNeveEsCime As String
        Dim lElektronikusSzamla As Boolean
        Dim cFokonyviSzam As String
    End Structure

    Public Structure NevEsCim
        Dim cNev As String
        Dim cOrszag As String
        Dim cIrszam As String
        Dim cTelepules As String
        Dim cCim As String
        Dim cEgyeb As String
    End Structure



    ''' <summary>
    ''' Result buffer of the class; a parse rewrites most of its fields and re-dimensions Tetelek,
    ''' so read it right after a successful call.
    ''' </summary>
    Public Bizonylat As EgeszBizonylat


    ''' <summary>
    ''' Fetches the text from cURL with an HTTP GET and parses it into Bizonylat, unless
    ''' cWebesAzonosito_p is "*". With lSilent set, frame and parse failures return False and leave
    ''' the reason in cSilent_WebrolKapottValaszSzovege. Without it they raise, the hiba handler
    ''' shows the message, and the function returns False. Passing "*" only stores the cleaned text
    ''' in cAdatok and returns True without any checks.
    ''' </summary>
    Public Function Lekeres(ByVal cURL As String, cWebesAzonosito_p As String, Optional ByVal lSilent As Boolean = False, Optional ByRef cSilent_WebrolKapottValaszSzovege As String = "") As Boolean
        Dim cValasz As String
        ' Any exception jumps to hiba, including a failed network call and errors raised inside
        ' the parser and EgyAdat.
        On Error GoTo hiba

        cWebesAzonosito = cWebesAzonosito_p

        Bizonylat.cLekertUrl = cURL

        Dim webRequest As System.Net.HttpWebRequest

        webRequest = System.Net.WebRequest.Create(cURL)

        Dim webResponse As System.Net.HttpWebResponse = webRequest.GetResponse
        ' UTF-8 is the fallback; the True argument lets a byte-order mark in the stream choose the
        ' encoding.
        Dim streamRead As IO.StreamReader = New IO.StreamReader(webResponse.GetResponseStream(), System.Text.Encoding.UTF8, True)
        Dim result As String = streamRead.ReadToEnd()
        streamRead.Close()
        webResponse.Close()

        ' The server may separate tags with HTML line breaks in several spellings; each becomes
        ' CRLF so that EgyAdat can split the text into one tag per line.
        result = Replace(result, "<br>", vbCrLf)
        result = Replace(result, "</br>", vbCrLf)
        result = Replace(result, "<br/>", vbCrLf)
        result = Replace(result, "<br />", vbCrLf)
        result = Replace(result, "<br" & vbLf & "/>", vbCrLf)
        result = Replace(result, "<br/>", vbCrLf)
        result = Replace(result, "<BR />", vbCrLf)
        result = Replace(result, "<BR>", vbCrLf)
        result = Replace(result, "</BR>", vbCrLf)
        ' A space followed by "[" also starts a new line, so " [TERMEK]" inside running text lands
        ' at a line start, where the [TERMEK] counting in EgyAdat can see it.
        result = Replace(result, " [", vbCrLf & "[")

        cValasz = result

        cAdatok = cValasz

        cAdatok = Trim(cAdatok)
        cAdatok = pt.Strim(cAdatok, vbCrLf, False)

        ' An empty response raises error 10 even in silent mode, so it always reaches the hiba
        ' handler.
        If cAdatok = "" Then
            Err.Raise(10, , "A webes lekérdezés nem adott eredményt.")
        End If

        If cWebesAzonosito_p <> "*" Then

            ' Compares the upper-cased first 12 characters, so "[file_eleje]..." also passes; the
            ' [FILE_VEGE] test below is a plain InStr search anywhere in the text, not a check of
            ' the last line.
            If UCase(Mid(cAdatok, 1, 12)) <> "[FILE_ELEJE]" Then
                cSilent_WebrolKapottValaszSzovege = pt_dic.x("A webről kapott adatsor nem [FILE_ELEJE]-vel kezdődik:") & cAdatok
                If Not lSilent Then
                    Err.Raise(20, , cSilent_WebrolKapottValaszSzovege)
                Else
                    Return False
                End If
            End If

            If InStr(cAdatok, "[FILE_VEGE]") = 0 Then
                cSilent_WebrolKapottValaszSzovege = pt_dic.x("A webről kapott adatsor nem tartalmaz [FILE_VEGE] sort!") & cAdatok

                If Not lSilent Then
                    Err.Raise(30, , cSilent_WebrolKapottValaszSzovege)
                Else
                    Return False
                End If

            End If

            Dim cSilent As String = ""

            ' False is passed as the silent flag, so a missing required tag raises inside EgyAdat
            ' and lands in hiba even when this call's lSilent is True. Other parse failures come
            ' back through cSilent.
            If Not SzamlaSztring2Strikturaba(cAdatok, False, cSilent) Then

                cSilent_WebrolKapottValaszSzovege = cSilent

                If Not lSilent Then
                    Err.Raise(40, , pt_dic.x(cSilent_WebrolKapottValaszSzovege))
                Else
                    Return False
                End If
            End If
        End If

        Return True

hiba:

        ' Both locals are declared at procedure level, so they are still Nothing here if the
        ' failure came before they were assigned.
        If streamRead IsNot Nothing Then streamRead.Close()
        If webResponse IsNot Nothing Then webResponse.Close()
        ' Shows the error text followed by the cleaned response so the received data can be
        ' inspected; Exit Function then returns the Boolean default, False.
        pt.HibaUz(Err.GetException.Message & vbCrLf & vbCrLf & "Webes válasz: " & vbCrLf & cAdatok, Err.GetException, False, False, False, "")

        Exit Function

    End Function

    ''' <summary>
    ''' Returns False with a message in cUzenet_ at the first failed check. The steps run in this
    ''' order: the empty-required-value scan, the addresses, the customer data, the header
    ''' parameters, the duplicate-order check, and finally the items with their gross total.
    ''' </summary>
    Public Function SzamlaSztring2Strikturaba(cAdatok_param As String, Optional lSilent_ As Boolean = False,
                         Optional ByRef cUzenet_ As String = "") As Boolean
        ' A szerver oldalon előállított szöveges, [FILE_ELEJE] és [FILE_VEGE] tagekkel körbezárt
        ' számla-adatokat rendezett strukturált tömbbe szedi szét.


        lSilent = lSilent_

        cAdatok = cAdatok_param

        ' A CRLF followed by an extra LF collapses to one CRLF, so the extra LF does not produce
        ' an empty element in the split.
        cAdatok = Replace(cAdatok_param, vbCrLf & vbLf, vbCrLf)

        Dim cSor() As String
        cSor = Split(cAdatok, vbCrLf)

        Dim i As Integer

        ' Pre-scan of all lines: a line such as "[_VEVONEVE]" with nothing after its first "]"
        ' fails the parse before any field is filled.
        For i = 0 To UBound(cSor)
            If Left(cSor(i), 2) = "[_" Then
                If Mid(cSor(i), InStr(cSor(i), "]") + 1) = "" Then
                    cUzenet_ = "Kötelező adat üres értékkel szerepel: " & cSor(i)
                    Return False
                End If
            End If

        Next

        ' Holds the identifier passed to Lekeres until the WEBES_AZONOSITO tag further down
        ' overwrites it, even with "" when that tag is absent.
        Bizonylat.SzamlaParameterek.cWebesAzonosito = cWebesAzonosito

        With Bizonylat.Vevo.SzamlazasiCim
            .cCim = EgyAdat("_VEVOCIM")
            .cIrszam = EgyAdat("_VEVOIRSZAM")
            .cNev = EgyAdat("_VEVONEVE")
            .cOrszag = EgyAdat("VEVOORSZAG")
            ' A blank country defaults to "Magyarország"; any country for which
            ' pt.Orszag2Orszagkod returns "" fails the whole parse.
            If pt.Strim(.cOrszag, "", False) = "" Then .cOrszag = "Magyarország"

            If pt.Orszag2Orszagkod(.cOrszag, False, False) = "" Then
                cUzenet_ = "Ismeretlen ország: " & .cOrszag
                Return False
            End If

            .cTelepules = EgyAdat("_VEVOTELEPULES")
        End With

        With Bizonylat.Vevo.PostazasiCim
            .cCim = EgyAdat("VEVOPOSTACIM")
            ' When VEVOPOSTACIM is present, every postal part comes from its own VEVOPOSTA... tag,
            ' and a missing part stays blank.
            If .cCim = "" Then
                .cCim = Bizonylat.Vevo.SzamlazasiCim.cCim
                .cIrszam = Bizonylat.Vevo.SzamlazasiCim.cIrszam
                .cNev = Bizonylat.Vevo.SzamlazasiCim.cNev
                .cOrszag = Bizonylat.Vevo.SzamlazasiCim.cOrszag
                If pt.Strim(.cOrszag, "", False) = "" Then .cOrszag = "Magyarország"
                .cTelepules = Bizonylat.Vevo.SzamlazasiCim.cTelepules
            Else
                .cCim = EgyAdat("VEVOPOSTACIM")
                .cIrszam = EgyAdat("VEVOPOSTAIRSZAM")
                .cNev = EgyAdat("VEVOPOSTANEV")
                .cOrszag = EgyAdat("VEVOPOSTAORSZAG")
                If pt.Strim(.cOrszag, "", False) = "" Then .cOrszag = "Magyarország"
                .cTelepules = EgyAdat("VEVOPOSTATELEPULES")
            End If

            If pt.Orszag2Orszagkod(.cOrszag, False, False) = "" Then
                cUzenet_ = "Ismeretlen ország: " & .cOrszag
                Return False
            End If
        End With

        ' Under pt.CegJalvora, a non-empty SZALLITAS_NEV replaces the postal address with the
        ' SZALLITAS_ block; with SZALLITAS_CEGNEV the name becomes "CEGNEV (NEV)".
        If pt.CegJalvora() Then
            With Bizonylat.Vevo.PostazasiCim
                If EgyAdat("SZALLITAS_NEV") <> "" Then
                    .cNev = EgyAdat("SZALLITAS_NEV")
                    If EgyAdat("SZALLITAS_CEGNEV") <> "" Then Bizonylat.Vevo.PostazasiCim.cNev = EgyAdat("SZALLITAS_CEGNEV") & " (" & Bizonylat.Vevo.PostazasiCim.cNev & ")"
                    .cCim = EgyAdat("SZALLITAS_CIM")
                    .cIrszam = EgyAdat("SZALLITAS_IRSZAM")
                    .cOrszag = EgyAdat("SZALLITAS_ORSZAG")
                    If pt.Strim(.cOrszag, "", False) = "" Then .cOrszag = "Magyarország"
                    .cTelepules = EgyAdat("SZALLITAS_TELEPULES")
                End If
            End With
        End If

        With Bizonylat.Vevo.EgyebVevoAdatok
            .cAdoszam = EgyAdat("VEVOADOSZAM")
            .cAdoszam_csoportazonosito = EgyAdat("VEVOADOSZAM_CSOPORTAZONOSITO")
            .cAdoszam_kozossegi = EgyAdat("VEVOADOSZAM_KOZOSSEGI")
            .cUgyfelkod = EgyAdat("UGYFELKOD")

            ' When this setting makes a client code mandatory, a blank UGYFELKOD fails the parse.
            If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_UgyfelEgyediAzonositoMegadasaKotelezo", "")) And pt.Strim(.cUgyfelkod, "", False) = "" Then
                cUzenet_ = "Hiányzó ügyfélkód!"
                Return False
            End If

            .cBankNeveEsCime = EgyAdat("VEVOBANKNEVECIME")
            .cBankszamlaszam = EgyAdat("VEVOBANKSZAMLASZAM")
            .cKapcsolattarto = EgyAdat("VEVOKAPCSOLATTARTO")
            .cSWIFT = EgyAdat("VEVOBANKSWIFT")
            .cIBAN = EgyAdat("VEVOBANKIBAN")
            .cFax = EgyAdat("VEVOFAX")
            .cTel = EgyAdat("VEVOTEL")
            .cEmail = EgyAdat("VEVOEMAIL")
            ' Comes from a program setting, not from the received data.
            .lElektronikusSzamla = pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_EszamlaLegyenAlapertelmezes", ""))
            .cFokonyviSzam = EgyAdat("VEVO_FOKONYVISZAM")
        End With

        ' Runs only in non-silent mode, and only for a billing country whose pt.UA form starts
        ' with MAGYAR or HUN; a failed tax-number check shows a warning but does not stop parsing.
        If Not lSilent Then
            If pt.SLeft(pt.UA(Bizonylat.Vevo.SzamlazasiCim.cOrszag, -1), 6) = "MAGYAR" Or
                pt.SLeft(pt.UA(Bizonylat.Vevo.SzamlazasiCim.cOrszag, -1), 3) = "HUN" Then
                If Bizonylat.Vevo.EgyebVevoAdatok.cAdoszam <> "" Then

                    Dim cUzenet As String = ""
                    If Not pt.AdoszamEllenorzese(Bizonylat.Vevo.EgyebVevoAdatok.cAdoszam, cUzenet, True) Then
                        pt_MsgBox.MsgBox(pt_dic.x("Az ügyfél adószáma vélhetően hibás:") & " " & cUzenet, MsgBoxStyle.Exclamation, Nothing)
                    End If
                End If

            End If
        End If

        With Bizonylat.SzamlaParameterek
            ' Upper-cased; an absent BIZONYLAT_TIPUSA defaults to "SZÁMLA".
            .cBizonylatTipusa = UCase(EgyAdat("BIZONYLAT_TIPUSA"))
            If .cBizonylatTipusa = "" Then .cBizonylatTipusa = "SZÁMLA"
            .cTombElnevezese = EgyAdat("TOMB_ELNEVEZESE")
            .cFizetesiMod = EgyAdat("_FIZETESIMODNEVE")
            .cBizonylatMegjegyzes = EgyAdat("BIZONYLATMEGJEGYZES")
            .cPenznem = EgyAdat("_PENZNEM")

            ' Only a positive ARFOLYAM is stored; otherwise nArfolyam keeps its current value. The
            ' rate is then forced to 1 when the currency equals the company's bookkeeping
            ' currency.
            If pt.Sval(EgyAdat("ARFOLYAM")) > 0 Then
                .nArfolyam = pt.Sval(EgyAdat("ARFOLYAM"))
            End If
            If pt.drPt_t_cegadatok("Könyvvezetés pénznem") = .cPenznem Then
                .nArfolyam = 1
            End If

            ' Date strings convert implicitly, so a value that is not a valid date throws. A
            ' missing payment deadline becomes the current moment, and a missing delivery deadline
            ' becomes Nothing (the Date default).
            If EgyAdat("_FIZETESIHATARIDO") <> "" Then
                .dFizetesiHatarido = EgyAdat("_FIZETESIHATARIDO")
            Else
                .dFizetesiHatarido = Now
            End If
            If EgyAdat("SZALLITASIHATARIDO") <> "" Then
                .dSzallitasiHatarido = EgyAdat("SZALLITASIHATARIDO")
            Else
                .dSzallitasiHatarido = Nothing
            End If
            ' TELJESITESDATUMA is tried first, then TELJESITES_DATUMA, then the current moment.
            If EgyAdat("TELJESITESDATUMA") <> "" Then
                .dTeljesitesDatuma = EgyAdat("TELJESITESDATUMA")
            Else
                If EgyAdat("TELJESITES_DATUMA") <> "" Then
                    .dTeljesitesDatuma = EgyAdat("TELJESITES_DATUMA")
                Else
                    .dTeljesitesDatuma = Now()
                End If
            End If

            If EgyAdat("SZAMLAZOTT_IDOSZAK_TOL") <> "" Then
                .dSZAMLAZOTT_IDOSZAK_TOL = EgyAdat("SZAMLAZOTT_IDOSZAK_TOL")
            End If

            If EgyAdat("SZAMLAZOTT_IDOSZAK_IG") <> "" Then
                .dSZAMLAZOTT_IDOSZAK_IG = EgyAdat("SZAMLAZOTT_IDOSZAK_IG")
            End If


            .cBANK_SZAMLASZAM = EgyAdat("BANK_SZAMLASZAM")
            .cBANK_NEVE = EgyAdat("BANK_NEVE")
            .cBANK_IBAN = EgyAdat("BANK_IBAN")
            .cBANK_SWIFT = EgyAdat("BANK_SWIFT")

            ' Without NYELV2 the primary language stays "HUN" and NYELV is the secondary. With
            ' NYELV=ENG and NYELV2=GER, the pair becomes ENG and GER.
            .cElsodlegesNyelv = "HUN"
            .cMasodlagosNyelv = EgyAdat("NYELV")

            If EgyAdat("NYELV2") <> "" Then
                .cElsodlegesNyelv = EgyAdat("NYELV")
                .cMasodlagosNyelv = EgyAdat("NYELV2")
            End If

            .lSorszamVisszajelzes = IIf(UCase(EgyAdat("SORSZAM_VISSZAJELZES")) = "IGEN", True, False)
            .cBizonylatZaroSzoveg = ""

            ' The period line is added only when both ends are given; it is formatted
            ' yyyy.MM.dd-yyyy.MM.dd and ends with a CRLF, and BIZONYLATZARO_SZOVEG follows it.
            If Trim(EgyAdat("SZAMLAZOTT_IDOSZAK_IG")) <> "" And Trim(EgyAdat("SZAMLAZOTT_IDOSZAK_TOL")) <> "" Then
                .cBizonylatZaroSzoveg = "Számlázott időszak: " & Format(.dSZAMLAZOTT_IDOSZAK_TOL, "yyyy.MM.dd") & "-" & Format(.dSZAMLAZOTT_IDOSZAK_IG, "yyyy.MM.dd") & vbCrLf
            End If

            .cBizonylatZaroSzoveg += EgyAdat("BIZONYLATZARO_SZOVEG")
            .cFejlecSzoveg = EgyAdat("FEJLEC_SZOVEG")
            .cWebesAzonosito = EgyAdat("WEBES_AZONOSITO")


            .cEmailSzovegeKuldeshez = EgyAdat("EMAIL_UZENET")
            .cEmailTargyKuldeshez = EgyAdat("EMAIL_TARGY")


            ' These flags are True only for the value IGEN after pt.UA; any other value, blank
            ' included, gives False.
            .lNYOMTATAS_AZONNAL = IIf(pt.UA(EgyAdat("NYOMTATAS_AZONNAL"), -1) = "IGEN", True, False)

            .lNYOMTATAS_UTAN_MASOLATOT_IS_NYOMTASSON = IIf(pt.UA(EgyAdat("NYOMTATAS_UTAN_MASOLATOT_IS_NYOMTASSON"), -1) = "IGEN", True, False)
            .cSZAMLA_ELKULDES_EMILBEN = EgyAdat("SZAMLA_ELKULDES_EMILBEN")

            ' A blank NYOMTATAS_UTAN_KILEP falls back to whether pt.cSzamlaFileNeveInditaskor is
            ' set; an explicit value follows the IGEN rule.
            If pt.UA(EgyAdat("NYOMTATAS_UTAN_KILEP"), -1) = "" Then
                If pt.cSzamlaFileNeveInditaskor <> "" Then
                    .lNyomtatasUtanKilepes = True
                Else
                    .lNyomtatasUtanKilepes = False
                End If
            Else
                .lNyomtatasUtanKilepes = IIf(pt.UA(EgyAdat("NYOMTATAS_UTAN_KILEP"), -1) = "IGEN", True, False)
            End If


            .lEszamla = IIf(pt.UA(EgyAdat("ESZAMLA"), -1) = "IGEN", True, False)


            .cRendelesSorszama = EgyAdat("RENDELES_SORSZAMA")
            ' Runs only when an order number is given and pt.cSzamlaFileNeveInditaskor is
            ' non-empty. Any pt_m_bizonylat_fej row with the same customer order number fails the
            ' parse, and the message is shown unless silent. The number passes through pt.SqlT
            ' before it goes into the quoted literal.
            If pt.Strim(.cRendelesSorszama, "", False) <> "" And pt.cSzamlaFileNeveInditaskor <> "" Then
                Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [Vevői rendelés sorszáma]='" & pt.SqlT(.cRendelesSorszama, -1, -1) & "' LIMIT 1", False, Nothing)

                ' Rows.Count converts to Boolean, so any non-zero count means the order was
                ' already invoiced.
                If dt.Rows.Count Then
                    cUzenet_ = "Ez a RENDELES_SORSZAMA egyszer már számlázásra került: " & .cRendelesSorszama
                    If Not lSilent_ Then
                        pt.HibaUz(cUzenet_, Nothing, False, False, False, "")
                    End If
                    Return False
                End If
            End If


        End With

        Dim nTetelDarabsz As Integer
        ' The array size comes from pt.Szoszamolo's result for "[TERMEK]"; a result of 0 gives
        ' ReDim (-1), an empty array, so the item loop does not run.
        nTetelDarabsz = pt.Szoszamolo("[TERMEK]", cAdatok)

        ReDim Bizonylat.Tetelek(nTetelDarabsz - 1)

        Dim nBruttoErtek As Double = 0
        ' Read once before the loop; when the setting is off, cVtszSzj stays unset for every item.
        Dim lVTSZSZJ_bekapcsolva As Boolean = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VTSZSZJBekapcsolva", "")

        For i = 0 To UBound(Bizonylat.Tetelek)
            With Bizonylat.Tetelek(i)


                ' Uses index i + 1 because EgyAdat counts [TERMEK] blocks from 1.
                .cMegnevezes = EgyAdat("_MEGNEVEZES", i + 1)
                .cAfaKulcs = EgyAdat("_AFAKULCS", i + 1)

                If lVTSZSZJ_bekapcsolva Then
                    .cVtszSzj = EgyAdat("_VTSZSZJ", i + 1)
                End If

                .cCikkszam = UCase(EgyAdat("CIKKSZAM", i + 1))
                .cVonalkod = UCase(EgyAdat("VONALKOD", i + 1))
                .cMegjegyzes = EgyAdat("MEGJEGYZES", i + 1)
                .cMertekegyseg = EgyAdat("_MERTEKEGYSEG", i + 1)
                .nMennyiseg = pt.Sval(EgyAdat("_MENNYISEG", i + 1))
                .nEgysegarNetto = pt.Sval(EgyAdat("_EGYSEGARNETTO", i + 1))
                .cFokonyviSzam_Belfoldre = EgyAdat("TETEL_FOKONYVISZAM_BELFOLDRE", i + 1)
                .cFokonyviSzam_Kulfoldre = EgyAdat("TETEL_FOKONYVISZAM_KULFOLDRE", i + 1)

                ' Read without an index, so every item gets the first RAKTAR_NEVE_KIADASHOZ found
                ' anywhere in the text.
                .cRaktarNeveKiadashoz = EgyAdat("RAKTAR_NEVE_KIADASHOZ")
                ' The VAT key loses its "%" before conversion, so "27%" gives 27. With quantity 2
                ' and a net unit price of 1000, pt.Brutto receives 2000 and 27, and its result is
                ' added to the running total.
                Dim nAfa As Double = pt.Sval(Replace(.cAfaKulcs, "%", ""))
                nBruttoErtek += pt.Brutto(.nMennyiseg * .nEgysegarNetto, nAfa)


            End With

        Next

        Bizonylat.SzamlaParameterek.nBruttoErtek = nBruttoErtek

        ' EgyAdat sets cUzenet only in silent mode, so a required tag missing during a silent
        ' parse reaches the caller here instead of as an error.
        If pt.Strim(cUzenet, "", False) = "" Then
            Return True
        Else
            cUzenet_ = cUzenet
            Return False
        End If

    End Function

    ''' <summary>
    ''' With nIndex above 0 it searches line by line inside the nIndex-th [TERMEK] block only; with
    ''' 0 it takes the first match anywhere in cAdatok. A missing tag gives "", and a missing
    ''' underscore tag also raises or fills cUzenet, depending on lSilent.
    ''' </summary>
    Private Function EgyAdat(ByVal cAdatNeve As String,
                                          Optional ByVal nIndex As Integer = 0) As String
        ' Olyan tömbök adatait kérdezi le [TERMEK] tagek után, amelyek
        ' semelyik eleme nem állhat üres értékkel.
        Dim nStart As Integer
        Dim nPos As Integer
        Dim i As Integer
        Dim j As Integer
        Dim cValasz As String = ""

        cAdatNeve = "[" & cAdatNeve & "]"


        If nIndex > 0 Then


            Dim cSor() As String
            cSor = Split(cAdatok, vbCrLf)
            ' If the text has no CRLF at all, it is split on bare LF instead.
            If UBound(cSor) = 0 Then
                cSor = Split(cAdatok, vbLf)
            End If

            Dim nTermekindex As Integer = 0

            Dim h As Integer
            For h = 0 To UBound(cSor)
                cSor(h) = Replace(cSor(h), vbLf & "[", "[")

                ' Counting starts at the [TERMEK] line itself, comparing its first 8 characters,
                ' so index 1 is the block opened by the first [TERMEK].
                If pt.SLeft(pt.UA(cSor(h), -1), 8) = "[TERMEK]" Then
                    nTermekindex += 1
                End If

                If nTermekindex = nIndex Then
                    nPos = h + 1
                    Dim nFinish As Integer = UBound(cSor)
                    For j = nPos To nFinish

                        ' The tag may sit anywhere on the line, but the value is everything after
                        ' the line's first "]". For "[_AFAKULCS]27%", InStr gives 11 and
                        ' Substring(11) returns "27%".
                        If InStr(cSor(j), cAdatNeve) > 0 Then

                            cValasz = cSor(j).Substring(InStr(cSor(j), "]"))

                            Exit For

                        End If

                        ' The tag is tested before the block end, and the scan stops at the next
                        ' [TERMEK] line without reading the next item's tags.
                        If pt.SLeft(pt.UA(cSor(j), -1), 8) = "[TERMEK]" Then
                            Exit For
                        End If
                    Next
                    Exit For
                End If
            Next


            If cValasz = "" And Left(cAdatNeve, 2) = "[_" Then

                ' A missing _VTSZSZJ is accepted and returns "-" instead of being reported.
                If cAdatNeve = "[_VTSZSZJ]" Then
                    Return "-"
                End If

                If Not lSilent Then

                    Err.Raise(40, , "Kötelező adat hiányzik: " & cAdatNeve & " (index=" & nIndex & ")")
                Else
                    cUzenet = "Kötelező adat hiányzik: " & cAdatNeve & " (index=" & nIndex & ")"
                End If
                Return ""
            End If

        Else
            ' nIndex is forced to 1, so the loop runs once and nStart is the first occurrence of
            ' the tag; the i < nIndex step never fires.
            nIndex = 1
            nStart = 1
            For i = 1 To nIndex
                ' A keresett adat pozíciója:
                nStart = InStr(nStart, cAdatok, cAdatNeve)
                If i < nIndex Then
                    nStart = nStart + cAdatNeve.Length()
                End If
            Next

            If nStart <> 0 Then ' A keresett adattag neve az adatok között létezik.
                ' InStr is 1-based while cAdatok(j) is 0-based, so this gives the 0-based index of
                ' the first character after the tag. In "[A]x[B]" the tag "[A]" is at 1, and 1 + 3
                ' - 1 = 3 points at "x".
                nStart = nStart + Len(cAdatNeve) - 1
                ' Kell egy ciklus, amely végignézi a stringet:
                For j = nStart To Len(cAdatok) - 1
                    ' The value runs up to the next "[", so it includes the line break before the
                    ' next tag, which is removed below; a value containing "[" ends there.
                    If cAdatok(j) <> "[" Then
                        ' Ha nem "["-jel kezdődik a karakter,
                        ' akkor belefűzi a válasz-stringbe
                        cValasz = cValasz & cAdatok(j)
                    Else
                        Exit For
                    End If
                Next
            Else
                If Left(cAdatNeve, 2) = "[_" Then
                    If Not lSilent Then

                        Err.Raise(40, , "Kötelező adat hiányzik: " & cAdatNeve & " (index=" & nIndex & ")")
                    Else
                        cUzenet = "Kötelező adat hiányzik: " & cAdatNeve & " (index=" & nIndex & ")"
                    End If
                    Return ""
                End If
                Return ""

            End If

        End If

        ' Removes one trailing CRLF, LF or CR left over from the line split or the character scan.
        If pt.SRight(cValasz, 2) = vbCrLf Then
            cValasz = Mid(cValasz, 1, cValasz.Length - 2)
        End If

        If pt.SRight(cValasz, 1) = vbLf Then
            cValasz = Mid(cValasz, 1, cValasz.Length - 1)
        End If

        If pt.SRight(cValasz, 1) = vbCr Then
            cValasz = Mid(cValasz, 1, cValasz.Length - 1)
        End If

        ' Walks back from the end while the characters are CR, LF, space or null; nTrimelesIndex
        ' ends at the first character of that trailing run. For "abc  " the walk stops at 3 with
        ' index 4, leaving "abc". Leading spaces are kept.
        Dim nTrimelesIndex As Integer = 0
        For j = cValasz.Length To 1 Step -1
            If Mid(cValasz, j, 1) = vbCr Or Mid(cValasz, j, 1) = vbLf Or Mid(cValasz, j, 1) = " " Or Mid(cValasz, j, 1) = vbNullChar Then
                nTrimelesIndex = j
            Else
                Exit For
            End If
        Next

        If nTrimelesIndex > 0 Then
            cValasz = Mid(cValasz, 1, nTrimelesIndex - 1)
        End If

        Return cValasz

    End Function

End Class
