' Runs a timer-driven background robot that turns bank payment notifications from a POP3 mailbox
' into invoices and also handles a monthly report and two mailing jobs. A Windows Forms timer
' drives Tmr_tick, and each tick does work only while the BankiBefizetesSmsekFeldolgozasa property
' is on. In that order, a tick runs the upsell mailer, the monthly accounting report and the
' mailbox-and-SMS pipeline, and every sixth counted tick it also runs the company-register import.
' The SMS pipeline passes data through folders under cWorkDir: messages are saved into SMS, parsed
' and checked against the web shop, staged as per-order .txt files in SZAMLAK and archived in
' SMS\PROCESSED, and then the invoice generator is started on SZAMLAK. Zip attachments saved from
' the mailbox into cOPTEN_DIR_IN feed OptenFeldolgozasa, which shares the conMySql_zaldavik_hu
' connection with the upsell mailer, and problems are reported through HibaEmail and tray balloon
' tips rather than raised.
Imports OpenPop.Pop3
Imports OpenPop.Mime

Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip

Public Class cls_PtRobot
    ''' <summary>
    ''' Counts ticks towards the next OptenFeldolgozasa run. Tmr_tick increments it on every tick
    ''' that is not dropped, even while processing is switched off, and resets it to 0 when the
    ''' import starts.
    ''' </summary>
    Public nOptenKuldesPercSzamlalo As Integer = 0
    ''' <summary>
    ''' Compared with &gt;= in Tmr_tick, so the import runs on the sixth counted tick, which is
    ''' about six minutes at the 60000 ms interval and about an hour at 600000 ms.
    ''' </summary>
    Private Const nOptenKuldesPercenkent As Integer = 6

    ''' <summary>
    ''' UpSale_bejovo_szamlak_nyilvantartasa_modul returns early while its counter is below this
    ''' value, so its mailing actually runs on every sixth call. Calls with the counter at 0 to 4
    ''' only increment it, and the sixth call sees 5, resets it and runs.
    ''' </summary>
    Private Const nUpSale_bejovo_szamlak_nyilvantartasa_modulKuldesPercenkent As Integer = 5
    Private nUpSale_bejovo_szamlak_nyilvantartasa_modulKuldesPercenkent_szamlalo As Integer = 0


    ''' <summary>
    ''' Shared MySQL connection. Each PtMySqlKapcsolatOpen call replaces it with a new object, and
    ''' PtMySqlKapcsolatClose closes it without clearing the field.
    ''' </summary>
    Private conMySql_zaldavik_hu As MySql.Data.MySqlClient.MySqlConnection

    ''' <summary>
    ''' Inbox for zip files: the POP3 loop writes register attachments here, and OptenFeldolgozasa
    ''' reads every *.zip in it.
    ''' </summary>
    Private Const cOPTEN_DIR_IN As String = "C:\ZALDAVIK_MOST\PT_ROBOT\OPTEN_IN"
    ''' <summary>
    ''' Imported zips are moved here, and that move is the only thing that stops a zip from being
    ''' imported again.
    ''' </summary>
    Private Const cOPTEN_DIR_PROCESSED As String = "C:\ZALDAVIK_MOST\PT_ROBOT\OPTEN_PROCESSED"

    ''' <summary>
    ''' Default recipient of HibaEmail, and the copy recipient of the monthly report mail.
    ''' </summary>
    Private cErtesitendoEmailCim As String = "zaldavik@zaldavik.hu"
    ''' <summary>
    ''' Drives Tmr_tick. The mailbox login test in the SMS pipeline changes its interval at runtime.
    ''' </summary>
    Private tmr As New Timer

    ''' <summary>
    ''' Master switch read by Tmr_tick. It is only set through the BankiBefizetesSmsekFeldolgozasa
    ''' property, which also toggles the timer and the tray icon.
    ''' </summary>
    Dim lBankiBefizetesSmsekFeldolgozasa As Boolean = False

    ''' <summary>
    ''' Root of the SMS, SMS\PROCESSED and SZAMLAK folders. The constructor creates it, and the SMS
    ''' pipeline creates the subfolders on demand.
    ''' </summary>
    Private Const cWorkDir As String = "C:\ZALDAVIK_MOST\PT_ROBOT"

    ''' <summary>
    ''' The timer starts disabled in every case and is switched on only by the property setter. In
    ''' test mode it gets neither an interval nor a Tick handler. When the company check fails, Exit
    ''' Sub leaves before AddHandler, so in both cases enabling the timer later runs nothing.
    ''' </summary>
    Sub New(Optional lTeszt As Boolean = False)
        tmr.Enabled = False
        cErtesitendoEmailCim = "zaldavik@zaldavik.hu"
        If Not lTeszt Then
            If Not pt.CegZaldavik() Then
                pt.HibaUz("Csak a ZaldaVik adószámával futtatható a cls_PtRobot osztály.", Nothing, True, False, False, "")
                Exit Sub
            End If
            tmr.Interval = 60000
            AddHandler tmr.Tick, AddressOf Tmr_tick
            If Not Directory.Exists(cWorkDir) Then Directory.CreateDirectory(cWorkDir)
        End If
    End Sub


    ''' <summary>
    ''' Runs one robot cycle. The Try has no Catch, so if one job throws, the later jobs of this
    ''' tick are skipped, but Finally still clears the busy state and turns the timer back on.
    ''' </summary>
    Public Sub Tmr_tick()
        ' While a database transaction is open, the tick is dropped before the timer is touched,
        ' so it simply fires again one interval later. A dropped tick does not advance the import
        ' counter.
        If pt.SQL.lTransactionActive Then Exit Sub
        nOptenKuldesPercSzamlalo += 1
        ' Stops the timer while the work runs so no further Tick is raised during a cycle. The
        ' Finally block re-enables it.
        tmr.Enabled = False
        pt.Dolgozom(pt.frm_Main_ref, True)
        Try
            If lBankiBefizetesSmsekFeldolgozasa Then
                UpSale_bejovo_szamlak_nyilvantartasa_modul() 'piros CTRL-el menőben van + nem lesz probléma hogy WFBS/WRBS
                SzamlaAdatokKuldeseKonyvelesre(False) 'piros remélem nem okoz problémát ha 1 órán belül többször is lefut (továbbá pont ugyanakkor, amikor esetleg kézileg is lefuthat)
                BankiBefizetesSmsekFeldolgozasaDo()
                ' Once the counter reaches 6 the import runs and the counter restarts. The counter
                ' keeps growing while processing is off, so the first enabled tick after a long
                ' pause runs the import at once.
                If nOptenKuldesPercSzamlalo >= nOptenKuldesPercenkent Then
                    nOptenKuldesPercSzamlalo = 0
                    OptenFeldolgozasa()
                End If
            End If
        Finally
            pt.Dolgozom(pt.frm_Main_ref, False)
            tmr.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Setting it starts or stops the timer together with the flag, and shows or hides the robot's
    ''' tray icon. Reading it just returns the flag.
    ''' </summary>
    Public Property BankiBefizetesSmsekFeldolgozasa() As Boolean
        Get
            Return (lBankiBefizetesSmsekFeldolgozasa)
        End Get
        Set(value As Boolean)
            tmr.Enabled = value
            lBankiBefizetesSmsekFeldolgozasa = value
            pt.frm_Main_ref.nti_PtRobot.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Works in four stages linked through the file system: mailbox download into SMS, parsing and
    ''' web checks that write SZAMLAK\&lt;reference&gt;.txt, a duplicate check against documents
    ''' already issued, then invoice generation from SZAMLAK. A file that could not be moved into
    ''' PROCESSED is simply read again on the next call.
    ''' </summary>
    Private Sub BankiBefizetesSmsekFeldolgozasaDo()
        ' A ZaldaVikSms gmail fiókból leszedjük a beérkezett SMS-eket a lokális Work\SMS mappába úgy, hogy PROCESSED dir-ben a fájlnevek mind utcakód_sorszám.message formátműak legyenek (egy utcakód 1 napja 9999 emailt tartalmazhat).
        ' Átolvassuk, amit eddig feldolgoztunk (PROCESSED dir), és ami nincs, azt feldolgozzuk: ha összeg-közlemény-pénznem tuple alapján beazonosítottuk a Zaldavik web-es rendelését, akkor letöltjük a SZAMLAK mappába $ID$.txt-be az interfészt, amiből úgymond direktbe indítjuk a számlagyártó motort.

        Dim lInterfaceToro As cls_NAV_2018_onlineszamla
        Dim cSmsDir As String = cWorkDir & "\SMS"
        Dim cSmsProcessedDir As String = cSmsDir & "\PROCESSED"
        Dim cSzamlakDir As String = cWorkDir & "\SZAMLAK"
        Dim dd As sOtpSmsMezok

        If Not Directory.Exists(cSmsDir) Then Directory.CreateDirectory(cSmsDir)
        If Not Directory.Exists(cSzamlakDir) Then Directory.CreateDirectory(cSzamlakDir)
        If Not Directory.Exists(cSmsProcessedDir) Then Directory.CreateDirectory(cSmsProcessedDir)

        'Gmail bejelentkezést teszteljük...
        lInterfaceToro = New cls_NAV_2018_onlineszamla("", "", "", "", False, "Nincs", "", "", "", False, "")
        ' BejelentkezesOk only tunes the timer here and the method goes on to the POP3 step either
        ' way. A failed check slows ticks to 600000 ms and a passed one restores 60000 ms; the new
        ' interval applies once Tmr_tick re-enables the timer.
        With lInterfaceToro
            Dim cHibauzenet As String = ""
            If Not .BejelentkezesOk(cHibauzenet) Then
                tmr.Interval = 600000
            Else
                tmr.Interval = 60000
            End If
        End With

        ' Eltávolítjuk a PROCESSED mappából a 1 hónapnál régebbi elemeket
        Dim cHelyiFajlokPROCESSED() As String = Directory.GetFiles(cSmsProcessedDir, "*.message")
        ' Age is judged by file creation time. For an empty folder UBound returns -1, so the loop
        ' does not run.
        For mm As Integer = 0 To UBound(cHelyiFajlokPROCESSED)
            Dim fff As New System.IO.FileInfo(cHelyiFajlokPROCESSED(mm))
            If fff.CreationTime < Now.AddMonths(-1) Then File.Delete(cHelyiFajlokPROCESSED(mm))
        Next

        'Átmásoljuk a ZaldaVikSms gmail account-ból azokat az üzeneteket, amelyek ilyenek:
        ' message.Subject="New text message from ""OTPdirekt Kártyakezelő szolgálat"""
        Dim message As OpenPop.Mime.Message = Nothing
        Dim client As New Pop3Client
        Try
            ' Uses implicit SSL on port 995. Any failure in connecting, logging in or the message
            ' loop ends the whole mailbox stage with a balloon tip. The method then goes on with
            ' whatever files are already in SMS.
            client.Connect("pop.gmail.com", 995, True)
            client.Authenticate(most_runtime.Class1.BelepesiAdatok.SmtpZaldaVikSms.Username, most_runtime.Class1.BelepesiAdatok.SmtpZaldaVikSms.Password)

            Dim messageCount As Integer = client.GetMessageCount()
            ' POP3 message numbers start at 1, so both GetMessage and DeleteMessage use i + 1.
            For i As Integer = 0 To messageCount - 1
                message = Nothing
                message = client.GetMessage(i + 1, Nothing) ' +1, mert 1-től indul az index

                ' Keeps payment SMS forwards and card IPN notices. The body comes from the
                ' top-level part or, if that has none, from the first plain-text part. If that
                ' also fails, a fixed placeholder text is stored, which later fails parsing and is
                ' reported.
                If InStr(message.Headers.Subject, "New text message") > 0 _
                    Or InStr(message.Headers.Subject, "Bankkártyás IPN finished üzenet") > 0 Then
                    Dim cKiolvasottTartalom As String = ""
                    If Not IsNothing(message.MessagePart.Body) Then
                        cKiolvasottTartalom = message.MessagePart.GetBodyAsText()
                    Else
                        Try
                            cKiolvasottTartalom = message.FindFirstPlainTextVersion().GetBodyAsText()
                        Catch ex As Exception
                            cKiolvasottTartalom = "Az üzenet message.MessagePart.Body értéke Nothing, nem sikerült lekérni."
                        End Try
                    End If
                    ' Files are named by the sent time down to the second, e.g. a message sent at
                    ' 14:03:07 becomes yyyyMMdd140307.message. A second message in the same second
                    ' gets a GUID suffix so neither overwrites the other.
                    Dim cSmsFajl As String = cSmsDir & "\" & Format(message.Headers.DateSent, "yyyyMMddHHmmss") & ".message"
                    If File.Exists(cSmsFajl) Then cSmsFajl = cSmsDir & "\" & Format(message.Headers.DateSent, "yyyyMMddHHmmss") & "_" & Guid.NewGuid().ToString("N") & ".message"
                    File.WriteAllText(cSmsFajl, cKiolvasottTartalom)
                End If


                ' Register mails have their .zip attachments written into cOPTEN_DIR_IN for
                ' OptenFeldolgozasa. An attachment with the same file name overwrites the earlier
                ' file.
                If InStr(message.Headers.Subject, "Opten állomány átadás - Új cégek alakulása") > 0 Then
                    HibaEmail("TESZT: érkezett az optentől fájl, azaz meg is találtuk...", "ez csak egy teszt üzenet amit a robot küld, ki kell szedni majd...", "fejleszto@zaldavik.hu")
                    For Each att As MessagePart In message.FindAllAttachments()
                        If att.FileName.EndsWith(".zip") Then
                            Dim filePath As String = Path.Combine(cOPTEN_DIR_IN, Path.GetFileName(att.FileName))
                            File.WriteAllBytes(filePath, att.Body)
                            Console.WriteLine($"Fájl elmentve: {filePath}")
                        End If
                    Next
                End If

                ' Every retrieved message is marked for deletion whatever its subject, so mail
                ' that matches neither filter is discarded. Under POP3 the marks take effect when
                ' the session is closed by Disconnect.
                client.DeleteMessage(i + 1)
            Next

            client.Disconnect()
        Catch ex As Exception
            pt.frm_Main_ref.nti_PtRobot.ShowBalloonTip(3000, "Robot", "POP3 feldolgozás nem sikerült. " & ex.Message, ToolTipIcon.Error)
        Finally
            client.Dispose()
        End Try


        ' Handles every file in SMS, including ones left over from earlier calls. Files whose text
        ' lacks the bank service name fall through to kov_mm and are archived unparsed.
        Dim cSmsFajlokSms() As String = Directory.GetFiles(cSmsDir, "*.message")
        For mm As Integer = 0 To cSmsFajlokSms.Count - 1
            Dim cFileTartalma As String = File.ReadAllText(cSmsFajlokSms(mm))
            If InStr(UCase(cFileTartalma), UCase("OTPdirekt")) > 0 Then 'OTPdirekt Bankkártya elfogadó szolgálat
                dd = OtpSmsErtekKiolvas(cFileTartalma)
                ' A payment is usable only with a positive amount, a non-empty reference and HUF
                ' currency. Anything else is reported and archived, so it is never retried.
                If dd.nOsszeg > 0 And dd.cKozlemeny <> "" And dd.cPenznem = "HUF" Then
                    'Az elvileg érvényes azonosító szerint rákérdezünk a zaldavik-re, hogy akkor ez a rendelés tételeinek bruttó összege. Amennyiben ettől eltér, akkor figyelmeztetünk, hogy ez hibalehetőséget fed, bízunk benne, hogy mi egy beérkezett ÁFA összeggel apróhiba adódhat közte, ugyanakkor lehet, hogy hibás a bizonylat tételek rögzítése (webben).
                    Dim url As String = "https://zaldavik.hu/rendeles/export/rendeles_brutto_erteke.php?azon=" & dd.cKozlemeny
                    ' The endpoint's reply is turned into a number by pt.Sval and compared exactly
                    ' with the parsed amount. For example, a payment of 12500 against a reply of
                    ' 12500.5 is reported, and the SMS is archived without an invoice.
                    Dim nBrutto As Double = pt.Sval(pt.ReadUrl2String(url, "", False))
                    If dd.nOsszeg <> nBrutto Then
                        HibaEmail("Banki befizetés SMS feldolgozása sikertelen! (hibás összeg)",
                        "A rendelés bruttó (vagy EU-s nettó) összege " & nBrutto & ", a befizetés viszont ettől eltérően " & dd.nOsszeg & "." & vbNewLine & vbNewLine &
                        cFileTartalma)
                        GoTo kov_mm
                    End If
                    'Ha van rendelés az adott azonosítóval, AKKOR letöltjük az adatokat file-ba:
                    url = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_WebaruhazEgyediAdatatvetelURL", "")
                    ' Only the first line of the multi-line setting is used, with the reference
                    ' appended to form the lookup URL.
                    Dim cUrlek() As String = Split(url, vbNewLine)
                    Dim lw As New cls_WebesAdatatvetel
                    Dim cHibauzenetWebbol As String = ""
                    ' A successful Lekeres fills lw.Bizonylat and lw.cAdatok. The payment is then
                    ' checked a second time against the gross value of the downloaded document
                    ' before anything is staged.
                    If lw.Lekeres(cUrlek(0) & dd.cKozlemeny, dd.cKozlemeny, True, cHibauzenetWebbol) Then
                        ' Ha a rendelési összeg bruttó ÉS a befizetés is bruttó, akkor mehet a lekérdezés...
                        If lw.Bizonylat.SzamlaParameterek.nBruttoErtek = dd.nOsszeg Then
                            Dim cKozossegiAdoszam As String = pt.Strim(lw.Bizonylat.Vevo.EgyebVevoAdatok.cAdoszam_kozossegi, "", False)
                            Dim lSzamlazhato As Boolean = True
                            ' An order with a community tax number is staged only when the VIES
                            ' lookup succeeds (a positive log id) and also reports the number as
                            ' valid. A failed lookup and an invalid number each send their own
                            ' mail, and the SMS is archived in both cases.
                            If cKozossegiAdoszam <> "" Then
                                ' Közösségi adószám esetén a VIES szerint is érvényesnek kell lennie
                                Dim lErvenyes As Boolean = False
                                Dim cViesHibauzenet As String = ""
                                Dim cViesNev As String = ""
                                Dim cViesCim As String = ""
                                Dim nViesNaploId As Integer = pt_vies.EuAdoszamEllenorzese(cKozossegiAdoszam, lErvenyes, cViesHibauzenet, cViesNev, Date.MinValue, True, True, cViesCim)
                                If Not (nViesNaploId > 0) Then
                                    lSzamlazhato = False
                                    HibaEmail("Banki befizetés SMS feldolgozása sikertelen! (VIES lekérési hiba)",
                                    "A rendeléshez közösségi adószám tartozik, de a VIES ellenőrzés nem sikerült." & vbNewLine &
                                    "Rendelési azonosító: " & dd.cKozlemeny & vbNewLine &
                                    "Közösségi adószám: " & cKozossegiAdoszam & vbNewLine &
                                    "Befizetett összeg: " & dd.nOsszeg & " " & dd.cPenznem & vbNewLine & vbNewLine &
                                    cFileTartalma)
                                ElseIf Not lErvenyes Then
                                    lSzamlazhato = False
                                    HibaEmail("Banki befizetés SMS feldolgozása sikertelen! (érvénytelen közösségi adószám)",
                                    "A rendeléshez tartozó közösségi adószám a VIES szerint nem érvényes." & vbNewLine &
                                    "Rendelési azonosító: " & dd.cKozlemeny & vbNewLine &
                                    "Közösségi adószám: " & cKozossegiAdoszam & vbNewLine &
                                    "VIES napló ID: " & nViesNaploId & vbNewLine &
                                    "Befizetett összeg: " & dd.nOsszeg & " " & dd.cPenznem & vbNewLine & vbNewLine &
                                    cFileTartalma)
                                End If
                            End If
                            ' The staged file is named after the reference, so a second payment
                            ' for the same reference overwrites the first file instead of adding
                            ' another.
                            If lSzamlazhato Then File.WriteAllText(cSzamlakDir & "\" & dd.cKozlemeny & ".txt", lw.cAdatok)
                        Else
                            HibaEmail("Banki befizetés SMS feldolgozása sikertelen! (hibás összeg)",
                            "A befizetés és a rendelés bruttó értéke nem azonos. Viszont a rendelés számlázás dátuma már beállításra került, stb. Ez hiba! Bélának kell elküldeni ezt az emailt." & vbNewLine & vbNewLine &
                            cFileTartalma)
                        End If
                    Else
                        HibaEmail("Banki befizetés SMS feldolgozása sikertelen! (webes lekérés sikertelen)",
                        "A webről nem sikerült rendelést találni a csatolt SMS-hez. Ez volt a kérés:" & vbNewLine & cUrlek(0) & dd.cKozlemeny & vbNewLine &
                        "Közlemény='" & dd.cKozlemeny & "'" & vbNewLine &
                        "Webes válasz: " & cHibauzenetWebbol & vbNewLine & vbNewLine &
                        cFileTartalma)
                        GoTo kov_mm
                    End If
                Else
                    HibaEmail("Banki befizetés SMS feldolgozása sikertelen! (ismeretlen összeg vagy azonosító)",
                              "Összeg=" & dd.nOsszeg & ", közlemény=" & dd.cKozlemeny & vbNewLine & vbNewLine &
                        cFileTartalma)
                    GoTo kov_mm
                End If
            End If
' Every path ends here. The SMS file is moved into PROCESSED, replacing any file of the same name
' there. If the move fails, the error is swallowed and the file stays in SMS, so it is parsed and
' may be mailed about again on the next call.
kov_mm:
            Try
                If File.Exists(cSmsProcessedDir & "\" & System.IO.Path.GetFileName(cSmsFajlokSms(mm))) Then
                    File.Delete(cSmsProcessedDir & "\" & System.IO.Path.GetFileName(cSmsFajlokSms(mm)))
                End If
                File.Move(cSmsFajlokSms(mm), cSmsProcessedDir & "\" & System.IO.Path.GetFileName(cSmsFajlokSms(mm)))
            Catch ex As Exception
            End Try
        Next

        ' A bankiSMS feldolgozásának a végén, ha van a /SZAMLAK mappába feldolgozandó rendelés-azonosító fájl, akkor megpróbáljuk azt számlázni.
        Dim cKovetkezoFeldolgozandoFajl() As String = Directory.GetFiles(cSzamlakDir, "*.txt")
        ' Each staged reference is looked up among non-temporary document headers with ILIKE, so
        ' the match ignores case. A hit means the order was already invoiced, so the file is
        ' reported and removed before generation.
        For ii As Integer = 0 To cKovetkezoFeldolgozandoFajl.Count - 1
            dd.cKozlemeny = Path.GetFileNameWithoutExtension(cKovetkezoFeldolgozandoFajl(ii))
            Dim cSql As String = "SELECT * FROM pt_m_bizonylat_fej WHERE [Webes azonosító] ILIKE '" & pt.SqlT(dd.cKozlemeny, -1, -1) & "' AND [tmp]=FALSE LIMIT 1"
            Dim tbl As DataTable = pt.SQL.Sql2DataTable(cSql, True, Nothing)
            If Not IsNothing(tbl) Then
                If tbl.Rows.Count > 0 Then
                    HibaEmail("Banki befizetés SMS feldolgozása sikertelen - már számlázott " & dd.cKozlemeny,
                          "Már számlázott sorszámú befizetés érkezett: " & vbNewLine & File.ReadAllText(cKovetkezoFeldolgozandoFajl(ii)))
                    File.Delete(cKovetkezoFeldolgozandoFajl(ii))
                    ' If the first delete did not remove the file, a second attempt follows after
                    ' a 2 second pause.
                    If File.Exists(cKovetkezoFeldolgozandoFajl(ii)) Then
                        pt.Delay(2000, Nothing) ' datoraolvata miatt a kész fájl pedig EZ ALATT A 2 sec ALATT kerül törlésre a pt_robot* mappákból. (így a 2 sec alatt meg van beálítva, az hogy _stabil legyen_, hogy ideig-óráig is ki lehessen jelezni, hogy a pt_robot fogadta a kérést/fájlt.)
                        File.Delete(cKovetkezoFeldolgozandoFajl(ii))
                    End If
                End If
            Else
                ' A failed query (Nothing) ends the whole method here. No invoice generation runs
                ' on this call, and the staged files wait for the next one.
                Exit Sub
            End If
        Next
        ' Ha van fájl, akkor egyesével teljesítjük a génerálást. Mehetnek egyben, nem akadályoz meg egymásban...
        cKovetkezoFeldolgozandoFajl = Directory.GetFiles(cSzamlakDir, "*.txt")
        ' The counter is reset once, then Start is called once per staged file, each time on the
        ' whole SZAMLAK folder. The balloon reports the total in nKiallitottSzamlakSzama after all
        ' the calls.
        If cKovetkezoFeldolgozandoFajl.Count > 0 Then
            pt_bizonylatok_keszitese_filebokbol.nKiallitottSzamlakSzama = 0
            For ii As Integer = 0 To cKovetkezoFeldolgozandoFajl.Count - 1
                pt_bizonylatok_keszitese_filebokbol.Start("PT Robot banki befizetések számlázása", cSzamlakDir,
                        False, True, False, False) ' Silent mód (EzCanBeFelhasznaloNevesLog=True)!
            Next
            If pt_bizonylatok_keszitese_filebokbol.nKiallitottSzamlakSzama > 0 Then
                pt.frm_Main_ref.nti_PtRobot.ShowBalloonTip(3000, "Robot",
                        "Elkészült " & pt_bizonylatok_keszitese_filebokbol.nKiallitottSzamlakSzama & " számla.", ToolTipIcon.Info)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs the same four stages as BankiBefizetesSmsekFeldolgozasaDo, with the same folders,
    ''' mailbox handling, checks and duplicate filter. The one difference: once the downloaded gross
    ''' value matches, the order is staged into SZAMLAK with no community tax number or VIES check.
    ''' </summary>
    Private Sub BankiBefizetesSmsekFeldolgozasaDo_20260831ig()
        ' A ZaldaVikSms gmail fiókból leszedjük a beérkezett SMS-eket a lokális Work\SMS mappába úgy, hogy PROCESSED dir-ben a fájlnevek mind utcakód_sorszám.message formátműak legyenek (egy utcakód 1 napja 9999 emailt tartalmazhat).
        ' Átolvassuk, amit eddig feldolgoztunk (PROCESSED dir), és ami nincs, azt feldolgozzuk: ha összeg-közlemény-pénznem tuple alapján beazonosítottuk a Zaldavik web-es rendelését, akkor letöltjük a SZAMLAK mappába $ID$.txt-be az interfészt, amiből úgymond direktbe indítjuk a számlagyártó motort.

        Dim lInterfaceToro As cls_NAV_2018_onlineszamla
        Dim cSmsDir As String = cWorkDir & "\SMS"
        Dim cSmsProcessedDir As String = cSmsDir & "\PROCESSED"
        Dim cSzamlakDir As String = cWorkDir & "\SZAMLAK"
        Dim dd As sOtpSmsMezok

        If Not Directory.Exists(cSmsDir) Then Directory.CreateDirectory(cSmsDir)
        If Not Directory.Exists(cSzamlakDir) Then Directory.CreateDirectory(cSzamlakDir)
        If Not Directory.Exists(cSmsProcessedDir) Then Directory.CreateDirectory(cSmsProcessedDir)

        'Gmail bejelentkezést teszteljük...
        lInterfaceToro = New cls_NAV_2018_onlineszamla("", "", "", "", False, "Nincs", "", "", "", False, "")
        With lInterfaceToro
            Dim cHibauzenet As String = ""
            ' As in BankiBefizetesSmsekFeldolgozasaDo, the login result only sets the timer
            ' interval (600000 or 60000 ms), and the mailbox stage runs regardless.
            If Not .BejelentkezesOk(cHibauzenet) Then
                tmr.Interval = 600000
            Else
                tmr.Interval = 60000
            End If
        End With

        ' Eltávolítjuk a PROCESSED mappából a 1 hónapnál régebbi elemeket
        Dim cHelyiFajlokPROCESSED() As String = Directory.GetFiles(cSmsProcessedDir, "*.message")
        For mm As Integer = 0 To UBound(cHelyiFajlokPROCESSED)
            Dim fff As New System.IO.FileInfo(cHelyiFajlokPROCESSED(mm))
            If fff.CreationTime < Now.AddMonths(-1) Then File.Delete(cHelyiFajlokPROCESSED(mm))
        Next

        'Átmásoljuk a ZaldaVikSms gmail account-ból azokat az üzeneteket, amelyek ilyenek:
        ' message.Subject="New text message from ""OTPdirekt Kártyakezelő szolgálat"""
        Dim message As OpenPop.Mime.Message = Nothing
        Dim client As New Pop3Client
        Try
            client.Connect("pop.gmail.com", 995, True)
            client.Authenticate(most_runtime.Class1.BelepesiAdatok.SmtpZaldaVikSms.Username, most_runtime.Class1.BelepesiAdatok.SmtpZaldaVikSms.Password)

            Dim messageCount As Integer = client.GetMessageCount()
            For i As Integer = 0 To messageCount - 1
                message = Nothing
                message = client.GetMessage(i + 1, Nothing) ' +1, mert 1-től indul az index

                If InStr(message.Headers.Subject, "New text message") > 0 _
                    Or InStr(message.Headers.Subject, "Bankkártyás IPN finished üzenet") > 0 Then
                    Dim cKiolvasottTartalom As String = ""
                    If Not IsNothing(message.MessagePart.Body) Then
                        cKiolvasottTartalom = message.MessagePart.GetBodyAsText()
                    Else
                        Try
                            cKiolvasottTartalom = message.FindFirstPlainTextVersion().GetBodyAsText()
                        Catch ex As Exception
                            cKiolvasottTartalom = "Az üzenet message.MessagePart.Body értéke Nothing, nem sikerült lekérni."
                        End Try
                    End If
                    Dim cSmsFajl As String = cSmsDir & "\" & Format(message.Headers.DateSent, "yyyyMMddHHmmss") & ".message"
                    ' A GUID suffix keeps two messages sent in the same second from overwriting
                    ' each other.
                    If File.Exists(cSmsFajl) Then cSmsFajl = cSmsDir & "\" & Format(message.Headers.DateSent, "yyyyMMddHHmmss") & "_" & Guid.NewGuid().ToString("N") & ".message"
                    File.WriteAllText(cSmsFajl, cKiolvasottTartalom)
                End If


                If InStr(message.Headers.Subject, "Opten állomány átadás - Új cégek alakulása") > 0 Then
                    HibaEmail("TESZT: érkezett az optentől fájl, azaz meg is találtuk...", "ez csak egy teszt üzenet amit a robot küld, ki kell szedni majd...", "fejleszto@zaldavik.hu")
                    For Each att As MessagePart In message.FindAllAttachments()
                        If att.FileName.EndsWith(".zip") Then
                            Dim filePath As String = Path.Combine(cOPTEN_DIR_IN, Path.GetFileName(att.FileName))
                            File.WriteAllBytes(filePath, att.Body)
                            Console.WriteLine($"Fájl elmentve: {filePath}")
                        End If
                    Next
                End If

                ' Every message is deleted whatever its subject, so unmatched mail is discarded.
                client.DeleteMessage(i + 1)
            Next

            client.Disconnect()
        Catch ex As Exception
            pt.frm_Main_ref.nti_PtRobot.ShowBalloonTip(3000, "Robot", "POP3 feldolgozás nem sikerült. " & ex.Message, ToolTipIcon.Error)
        Finally
            client.Dispose()
        End Try


        Dim cSmsFajlokSms() As String = Directory.GetFiles(cSmsDir, "*.message")
        For mm As Integer = 0 To cSmsFajlokSms.Count - 1
            Dim cFileTartalma As String = File.ReadAllText(cSmsFajlokSms(mm))
            If InStr(UCase(cFileTartalma), UCase("OTPdirekt")) > 0 Then 'OTPdirekt Bankkártya elfogadó szolgálat
                dd = OtpSmsErtekKiolvas(cFileTartalma)
                If dd.nOsszeg > 0 And dd.cKozlemeny <> "" And dd.cPenznem = "HUF" Then
                    'Az elvileg érvényes azonosító szerint rákérdezünk a zaldavik-re, hogy akkor ez a rendelés tételeinek bruttó összege. Amennyiben ettől eltér, akkor figyelmeztetünk, hogy ez hibalehetőséget fed, bízunk benne, hogy mi egy beérkezett ÁFA összeggel apróhiba adódhat közte, ugyanakkor lehet, hogy hibás a bizonylat tételek rögzítése (webben).
                    Dim url As String = "https://zaldavik.hu/rendeles/export/rendeles_brutto_erteke.php?azon=" & dd.cKozlemeny
                    Dim nBrutto As Double = pt.Sval(pt.ReadUrl2String(url, "", False))
                    If dd.nOsszeg <> nBrutto Then
                        HibaEmail("Banki befizetés SMS feldolgozása sikertelen! (hibás összeg)",
                        "A rendelés bruttó (vagy EU-s nettó) összege " & nBrutto & ", a befizetés viszont ettől eltérően " & dd.nOsszeg & "." & vbNewLine & vbNewLine &
                        cFileTartalma)
                        GoTo kov_mm
                    End If
                    'Ha van rendelés az adott azonosítóval, AKKOR letöltjük az adatokat file-ba:
                    url = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_WebaruhazEgyediAdatatvetelURL", "")
                    Dim cUrlek() As String = Split(url, vbNewLine)
                    Dim lw As New cls_WebesAdatatvetel
                    Dim cHibauzenetWebbol As String = ""
                    If lw.Lekeres(cUrlek(0) & dd.cKozlemeny, dd.cKozlemeny, True, cHibauzenetWebbol) Then
                        ' Ha a rendelési összeg bruttó ÉS a befizetés is bruttó, akkor mehet a lekérdezés...
                        If lw.Bizonylat.SzamlaParameterek.nBruttoErtek = dd.nOsszeg Then
                            ' Here staging depends only on the payment equalling the downloaded
                            ' gross value.
                            File.WriteAllText(cSzamlakDir & "\" & dd.cKozlemeny & ".txt", lw.cAdatok)
                        Else
                            HibaEmail("Banki befizetés SMS feldolgozása sikertelen! (hibás összeg)",
                            "A befizetés és a rendelés bruttó értéke nem azonos. Viszont a rendelés számlázás dátuma már beállításra került, stb. Ez hiba! Bélának kell elküldeni ezt az emailt." & vbNewLine & vbNewLine &
                            cFileTartalma)
                        End If
                    Else
                        HibaEmail("Banki befizetés SMS feldolgozása sikertelen! (webes lekérés sikertelen)",
                        "A webről nem sikerült rendelést találni a csatolt SMS-hez. Ez volt a kérés:" & vbNewLine & cUrlek(0) & dd.cKozlemeny & vbNewLine &
                        "Közlemény='" & dd.cKozlemeny & "'" & vbNewLine &
                        "Webes válasz: " & cHibauzenetWebbol & vbNewLine & vbNewLine &
                        cFileTartalma)
                        GoTo kov_mm
                    End If
                Else
                    HibaEmail("Banki befizetés SMS feldolgozása sikertelen! (ismeretlen összeg vagy azonosító)",
                              "Összeg=" & dd.nOsszeg & ", közlemény=" & dd.cKozlemeny & vbNewLine & vbNewLine &
                        cFileTartalma)
                    GoTo kov_mm
                End If
            End If
' Move into PROCESSED. On failure the file stays in SMS and is processed again next call.
kov_mm:
            Try
                If File.Exists(cSmsProcessedDir & "\" & System.IO.Path.GetFileName(cSmsFajlokSms(mm))) Then
                    File.Delete(cSmsProcessedDir & "\" & System.IO.Path.GetFileName(cSmsFajlokSms(mm)))
                End If
                File.Move(cSmsFajlokSms(mm), cSmsProcessedDir & "\" & System.IO.Path.GetFileName(cSmsFajlokSms(mm)))
            Catch ex As Exception
            End Try
        Next

        ' A bankiSMS feldolgozásának a végén, ha van a /SZAMLAK mappába feldolgozandó rendelés-azonosító fájl, akkor megpróbáljuk azt számlázni.
        Dim cKovetkezoFeldolgozandoFajl() As String = Directory.GetFiles(cSzamlakDir, "*.txt")
        For ii As Integer = 0 To cKovetkezoFeldolgozandoFajl.Count - 1
            dd.cKozlemeny = Path.GetFileNameWithoutExtension(cKovetkezoFeldolgozandoFajl(ii))
            Dim cSql As String = "SELECT * FROM pt_m_bizonylat_fej WHERE [Webes azonosító] ILIKE '" & pt.SqlT(dd.cKozlemeny, -1, -1) & "' AND [tmp]=FALSE LIMIT 1"
            Dim tbl As DataTable = pt.SQL.Sql2DataTable(cSql, True, Nothing)
            If Not IsNothing(tbl) Then
                If tbl.Rows.Count > 0 Then
                    HibaEmail("Banki befizetés SMS feldolgozása sikertelen - már számlázott " & dd.cKozlemeny,
                          "Már számlázott sorszámú befizetés érkezett: " & vbNewLine & File.ReadAllText(cKovetkezoFeldolgozandoFajl(ii)))
                    File.Delete(cKovetkezoFeldolgozandoFajl(ii))
                    If File.Exists(cKovetkezoFeldolgozandoFajl(ii)) Then
                        pt.Delay(2000, Nothing) ' datoraolvata miatt a kész fájl pedig EZ ALATT A 2 sec ALATT kerül törlésre a pt_robot* mappákból. (így a 2 sec alatt meg van beálítva, az hogy _stabil legyen_, hogy ideig-óráig is ki lehessen jelezni, hogy a pt_robot fogadta a kérést/fájlt.)
                        File.Delete(cKovetkezoFeldolgozandoFajl(ii))
                    End If
                End If
            Else
                ' A failed duplicate query ends the method before any invoice is generated.
                Exit Sub
            End If
        Next
        ' Ha van fájl, akkor egyesével teljesítjük a génerálást. Mehetnek egyben, nem akadályoz meg egymásban...
        cKovetkezoFeldolgozandoFajl = Directory.GetFiles(cSzamlakDir, "*.txt")
        If cKovetkezoFeldolgozandoFajl.Count > 0 Then
            pt_bizonylatok_keszitese_filebokbol.nKiallitottSzamlakSzama = 0
            For ii As Integer = 0 To cKovetkezoFeldolgozandoFajl.Count - 1
                pt_bizonylatok_keszitese_filebokbol.Start("PT Robot banki befizetések számlázása", cSzamlakDir,
                        False, True, False, False) ' Silent mód (EzCanBeFelhasznaloNevesLog=True)!
            Next
            If pt_bizonylatok_keszitese_filebokbol.nKiallitottSzamlakSzama > 0 Then
                pt.frm_Main_ref.nti_PtRobot.ShowBalloonTip(3000, "Robot",
                        "Elkészült " & pt_bizonylatok_keszitese_filebokbol.nKiallitottSzamlakSzama & " számla.", ToolTipIcon.Info)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Result of OtpSmsErtekKiolvas. All three fields keep their initial values when the text lacks
    ''' the transfer marker or parsing fails.
    ''' </summary>
    Public Structure sOtpSmsMezok
        Dim cKozlemeny As String
        Dim nOsszeg As Single
        Dim cPenznem As String
    End Structure

    ''' <summary>
    ''' Pulls the reference, amount and currency out of one saved SMS text, and reads nothing unless
    ''' the transfer marker literal is present. The reference is taken from after the last "Közl" up
    ''' to the next semicolon. There, punctuation and line breaks become spaces, runs of spaces are
    ''' shortened, and the first word HatSzamjegyreVegzodik accepts wins. Any runtime error, such as
    ''' a missing semicolon making Mid's length negative, jumps to L0.
    ''' </summary>
    Public Function OtpSmsErtekKiolvas(cFileTartalma As String) As sOtpSmsMezok
        On Error GoTo L0

        Dim c As New sOtpSmsMezok
        c.nOsszeg = 0
        c.cKozlemeny = ""
        c.cPenznem = ""

        If InStr(cFileTartalma, "àTUTALàS:") > 0 Then
            Dim nSP As Integer = InStrRev(cFileTartalma, "Közl")
            Dim nEP As Integer
            If nSP > 0 Then
                nSP += "Közl".Length
                nEP = InStr(nSP, cFileTartalma, ";")
                Dim cBruttoErtek As String = Mid(cFileTartalma, nSP, nEP - nSP)
                cBruttoErtek = pt.UA(cBruttoErtek, -1)
                cBruttoErtek = Replace(cBruttoErtek, ",", " ")
                cBruttoErtek = Replace(cBruttoErtek, ";", " ")
                cBruttoErtek = Replace(cBruttoErtek, ":", " ")
                cBruttoErtek = Replace(cBruttoErtek, "=", " ")
                cBruttoErtek = Replace(cBruttoErtek, vbNewLine, " ")
                ' Each of the three passes roughly halves a run of spaces (8 to 4 to 2 to 1), so
                ' runs of up to eight spaces become one. Longer runs leave empty words, which
                ' HatSzamjegyreVegzodik rejects.
                cBruttoErtek = Replace(cBruttoErtek, "  ", " ")
                cBruttoErtek = Replace(cBruttoErtek, "  ", " ")
                cBruttoErtek = Replace(cBruttoErtek, "  ", " ")
                Dim cSzavak() As String = Split(cBruttoErtek, " ")
                For jj As Integer = 0 To cSzavak.Count - 1
                    If HatSzamjegyreVegzodik(cSzavak(jj)) Then
                        c.cKozlemeny = cSzavak(jj)
                        Exit For
                    End If
                Next
            End If

            ' The amount is the text between the last marker-with-plus and the next comma, with
            ' dots removed as thousands separators. For example, a tail of 12.500,-HUF yields
            ' 12.500, then 12500.
            nSP = InStrRev(cFileTartalma, "àTUTALàS:+")
            If nSP > 0 Then
                nSP += "àTUTALàS:+".Length
                nEP = InStr(nSP, cFileTartalma, ",")
                c.nOsszeg = pt.Sval(Replace(Mid(cFileTartalma, nSP, nEP - nSP), ".", ""))
            End If

            ' Currency is only ever set to HUF, and only when ",-HUF" appears anywhere in the
            ' text. Any other currency leaves it empty, and the caller rejects the payment.
            If InStr(cFileTartalma, ",-HUF") > 0 Then c.cPenznem = "HUF"

        End If

        Return c

' Reached on any error, even after partial parsing. Values already filled into c are discarded in
' favour of a fresh structure.
L0:
        Return New sOtpSmsMezok
    End Function

    ''' <summary>
    ''' Accepts a word of at least six characters whose last six are digits and whose earlier
    ''' characters contain no digit. ABC123456 and 123456 pass; A1B123456 and 1234567 fail.
    ''' </summary>
    Private Function HatSzamjegyreVegzodik(c As String) As Boolean
        Dim n As Integer = 0
        Dim l As Boolean = False

        Dim cUtso6Karakter As String = pt.SRight(c, 6)
        If pt.Strim(c, "", False) = "" OrElse c.Length < 6 Then Return False

        For jj As Integer = 1 To 6
            If InStr("0123456789", Mid(cUtso6Karakter, jj, 1)) = 0 Then Return False
        Next

        ' For a word of exactly six characters this loop runs from 1 to 0, that is, not at all.
        For jj As Integer = 1 To c.Length - 6
            If InStr("0123456789", Mid(c, jj, 1)) > 0 Then Return False
        Next

        Return True
    End Function


    ''' <summary>
    ''' Sends to the optional address when one is given, otherwise to cErtesitendoEmailCim, with
    ''' "PT_Robot: " in front of the subject. A failed send adds an extra balloon, and an error
    ''' balloon with the subject and text appears after every call, whether the mail was sent or
    ''' not.
    ''' </summary>
    Public Sub HibaEmail(cTargy As String, cSzoveg As String, Optional cErtesitendoEmailCimOpcionalis As String = "")
        Dim cErtesitendo As String
        If cErtesitendoEmailCimOpcionalis <> "" Then
            cErtesitendo = cErtesitendoEmailCimOpcionalis
        Else
            cErtesitendo = Me.cErtesitendoEmailCim
        End If
        If Not pt.EmailKuldesEgy({cErtesitendo}, "PT_Robot: " & cTargy, cSzoveg, Nothing, "", 0, True, "", True, False, 0, "") Then
            pt.frm_Main_ref.nti_PtRobot.ShowBalloonTip(3000, "Robot", "Email küldés nem sikerült!", ToolTipIcon.Error)
        End If
        pt.frm_Main_ref.nti_PtRobot.ShowBalloonTip(3000, "Robot email: " & cErtesitendo, cTargy & " " & cSzoveg, ToolTipIcon.Error)
    End Sub


    ''' <summary>
    ''' Sends the outgoing HUF invoice report at most once per month, only on day 5, and only while
    ''' the registry value cUtolsoRiportoltTargyho differs from the current year and month. The flag
    ''' bypasses the registry guard but not the day-5 check. Tmr_tick calls this every tick, so a
    ''' failed send is retried on each later tick of day 5, and L0 clears errors silently.
    ''' </summary>
    Public Sub SzamlaAdatokKuldeseKonyvelesre(Optional lMindenkeppenKuldjeEl As Boolean = False)
        Dim cKiirandoHo As String
        On Error GoTo L0


        ' Hónap 5-én riport készítése a kimenő HUF-os számlákról
        If Now.Day <> 5 Then Exit Sub

        ' The period starts on 1 January of the current year, or of the previous year when run in
        ' January, and ends at 23:59:59 on the 10th of the current month. For example, a run in
        ' month 3 covers months 1 and 2 plus days 1 to 10 of month 3, labelled with month 03.
        Dim dTolDatum As Date = New Date(Now.Year, 1, 1, 0, 0, 0)
        Dim dIgDatum As Date
        If Now.Month = 1 Then
            dTolDatum = New Date(dTolDatum.Year - 1, dTolDatum.Month, 1, 0, 0, 0)
            dIgDatum = New Date(Now.Year, Now.Month, 10, 23, 59, 59)
        Else
            dTolDatum = New Date(dTolDatum.Year, dTolDatum.Month, 1, 0, 0, 0)
            dIgDatum = New Date(Now.Year, Now.Month, 10, 23, 59, 59)
        End If
        ' The year-and-month label names the CSV file and is the value the registry guard
        ' compares.
        cKiirandoHo = Format(dIgDatum, "yyyyMM")
        Dim cUtolsoRiportoltTargyho As String = pt.RegRead_AB("cUtolsoRiportoltTargyho", "", True, 0)

        If cKiirandoHo <> cUtolsoRiportoltTargyho Or lMindenkeppenKuldjeEl Then
            Dim cSql As String = ""
            cSql = cSql & "SELECT [Bizonylat sorszám],[Teljesítés dátuma],[Kelt],[Fizetési határidő],[Ügyfél ID],[Ügyfél neve],[Ügyfél irányítószám],[Ügyfél település],[Számlázási cím] AS [Ügyfél címe],[Ügyfél adószám],[Fizetési mód],[ÁFA neve],[ÁFA kulcs],[Tétel nettó érték],[Tétel bruttó érték],[Pénznem] "
            cSql = cSql & "FROM pt_v_m_bizonylat_tetel "
            cSql = cSql & "LEFT JOIN pt_t_ugyfel ON pt_t_ugyfel.[id]=pt_v_m_bizonylat_tetel.pt_t_ugyfel_id "
            cSql = cSql & "WHERE [Kelt]>='" & pt.SQL.SqlDatum(dTolDatum, False, False) & "' "
            cSql = cSql & "AND [Kelt]<='" & pt.SQL.SqlDatum(dIgDatum, True, False) & "' "
            cSql = cSql & "AND [tmp]=FALSE "
            cSql = cSql & "AND [pt_x_bizonylattipus_id]=3 "
            cSql = cSql & "AND [Pénznem]='HUF' "
            cSql = cSql & "ORDER BY [Bizonylat sorszám]"

            Dim tbl As DataTable
            ' The CSV goes to the TEMP folder. An existing file for the same month is deleted
            ' first, so a forced resend rebuilds it from the current data.
            Dim cKiirandoFajl As String = Environ("TEMP") & "\zaldavik_kimeno_huf_szamlak_" & cKiirandoHo & ".csv"
            If File.Exists(cKiirandoFajl) Then File.Delete(cKiirandoFajl)

            tbl = pt.SQL.Sql2DataTable(cSql, False, Nothing)
            pt.DataTable2File(tbl, cKiirandoFajl)

            Dim cSzoveg As String = ""
            cSzoveg = cSzoveg & "Tisztelt Cím," & vbNewLine
            cSzoveg = cSzoveg & vbNewLine
            cSzoveg = cSzoveg & "a csatolt fájl tartalmazza a kimenő HUF-os " & cKiirandoHo & " havi számlákat. Időszak: " & Format(dTolDatum, "yyyy.MM.dd") & "-" & Format(dIgDatum, "yyyy.MM.dd") & vbNewLine
            cSzoveg = cSzoveg & vbNewLine
            cSzoveg = cSzoveg & "www.zaldavik.hu" & vbNewLine
            cSzoveg = cSzoveg & "*ez egy automata üzenet, de lehet rá válaszolni. Létrehozta a pt_robot." & vbNewLine

            Dim lMailer As New cls_Mailer({"konyveles@konyvelo.example"}, "ZaldaVik " & cKiirandoHo & " havi kimenő HUF számlák (automata)", cSzoveg, "", "", "", "", 0, False, {cKiirandoFajl}, {cErtesitendoEmailCim}, "", "", "", 30000, False)
            ' The month is written to the registry only after a successful send, which is what
            ' allows retries on the same day.
            If lMailer.Kuldes() Then pt.RegWrite_AB("cUtolsoRiportoltTargyho", cKiirandoHo, True, 0)
        End If

        Exit Sub
L0:
        Err.Clear()

    End Sub


    ''' <summary>
    ''' Imports new companies from every zip in cOPTEN_DIR_IN into pt_opten_cegadatok, then mails
    ''' the zero-day template to at most one company that has not been mailed and has not
    ''' unsubscribed. Any error, including a failed connection, jumps to L0, which closes the
    ''' connection and mails Err.Description. The rest of the run, including later zips and the
    ''' mailing, is then skipped.
    ''' </summary>
    Public Sub OptenFeldolgozasa()
        On Error GoTo L0
        'OPTEN C:\ZALDAVIK_MOST\PT_ROBOT\OPTEN_IN dir-be várható fájl feldolgozása.

        Dim tbl As DataTable
        Dim cKezbesitesiEmailCim As String = ""

        If Not Directory.Exists(cOPTEN_DIR_IN) Then Directory.CreateDirectory(cOPTEN_DIR_IN)
        If Not Directory.Exists(cOPTEN_DIR_PROCESSED) Then Directory.CreateDirectory(cOPTEN_DIR_PROCESSED)

        If Not PtMySqlKapcsolatOpen() Then
            Throw New Exception("Nem sikerült csatlakozni a MySql adatbázishoz.")
        End If

        ' 1. Bedolgozs a /OPTEN_IN zip fájlokból az SQL-be pt_opten_cegadatok
        Dim zipFiles As String() = Directory.GetFiles(cOPTEN_DIR_IN, "*.zip")
        For Each zipFile As String In zipFiles
            ' Each zip is unpacked into its own randomly named folder under the temp path, so zips
            ' never mix files.
            Dim extractPath As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
            Directory.CreateDirectory(extractPath)

            Dim fastZip As New FastZip()
            fastZip.ExtractZip(zipFile, extractPath, Nothing)

            ' Keresés a `zaldavik_napi_cegek_*.csv` fájlra
            Dim csvFileName As String = Directory.GetFiles(extractPath, "zaldavik_napi_cegek_*.csv").FirstOrDefault()

            ' A zip without the expected CSV stops the whole run. That zip and any later ones stay
            ' in cOPTEN_DIR_IN and are tried again next time.
            If String.IsNullOrEmpty(csvFileName) Then
                Throw New Exception("A kicsomagolt mappában nem található zaldavik_napi_cegek_*.csv fájl.")
            End If

            Dim import_db As Integer = 0
            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(csvFileName, System.Text.Encoding.Default)
                parser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                parser.SetDelimiters(";")
                parser.HasFieldsEnclosedInQuotes = True

                Dim cnt As Integer = 0
                ' ReadLine consumes the header row as raw text, so ReadFields starts at the first
                ' data row.
                If Not parser.EndOfData Then parser.ReadLine() ' Fejléc kihagyása

                While Not parser.EndOfData
                    cnt += 1
                    ' Beolvassuk a sor mezőit elválasztójel szerint
                    Dim fields As String() = parser.ReadFields()
                    ' Every row must have exactly 11 fields. A bad row aborts the run before the
                    ' zip is moved, so the next run re-reads the zip from the top, and the
                    ' tax-number lookup skips the rows already inserted.
                    If fields.Length <> 11 Then
                        Throw New Exception("A csv fájlban nincs elég adatoszlop. Sor indexe: " & cnt)
                    End If

                    ' A company is inserted only when its tax number (field 5) is not yet in the
                    ' table, so repeated files and duplicate rows add nothing.
                    tbl = pt_mysql.MySql2DataTable("SELECT * FROM pt_opten_cegadatok WHERE `Adószám`='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(fields(5)) & "' " & "", conMySql_zaldavik_hu)
                    If tbl.Rows.Count = 0 Then
                        ' Field 7 is the preferred delivery address and field 6 the fallback. A
                        ' row with both empty is not inserted.
                        If pt.Strim(fields(7), "", False) <> "" Then
                            cKezbesitesiEmailCim = fields(7)
                        Else
                            cKezbesitesiEmailCim = fields(6)
                        End If

                        'SID=md5(adoszam & optenID & kezbesitesiemail)
                        Dim cSID As String = pt.Str2MD5(fields(5) & fields(0) & cKezbesitesiEmailCim) ' adoszam & Opten cégazonosító & kézbesítési email

                        If cKezbesitesiEmailCim <> "" Then
                            Dim sor As New Dictionary(Of String, Object)
                            sor.Add("SID", cSID)
                            sor.Add("Adószám", fields(5))
                            sor.Add("Cégnév", fields(1))
                            sor.Add("Opten ID", fields(0))
                            sor.Add("Székhely irszám", fields(2))
                            sor.Add("Székhely település", fields(3))
                            sor.Add("Székhely utca", fields(4))
                            sor.Add("Kézbesítési e-mail cím", cKezbesitesiEmailCim)
                            sor.Add("Kapcsolattartó", fields(8))
                            sor.Add("Főtevékenység TEÁOR", fields(9))
                            sor.Add("Főtevékenység szövegesen", fields(10))
                            pt_mysql.InsertIntoTable("pt_opten_cegadatok", sor, conMySql_zaldavik_hu)
                            import_db += 1
                        End If
                    End If
                End While
            End Using

            ' Távolítsa el az ideiglenes könyvtárat, miután a feldolgozás véget ér
            Directory.Delete(extractPath, True)

            ' Elmozgatja a zip-et OPTEN_PROCESSED-be
            File.Move(zipFile, "C:\ZALDAVIK_MOST\PT_ROBOT\OPTEN_PROCESSED\" & Path.GetFileName(zipFile))

            pt.frm_Main_ref.nti_PtRobot.ShowBalloonTip(3000, "Robot - opten", Path.GetFileName(zipFile) & " fájl bedolgozva SQL-be, " & import_db & " új ügyfél.", ToolTipIcon.Info)
        Next

        ' Ha van amit még nem hirdettük meg, akkor azt elküldjük a pt_opten_emailszoveg üzenetével.
        tbl = pt_mysql.MySql2DataTable("SELECT * FROM pt_opten_cegadatok WHERE `Kézbesítési email cím leiratkozott` IS NULL AND `Hírlevél1 kiküldve` IS NULL ORDER BY `id` LIMIT 1", conMySql_zaldavik_hu)
        ' Only a template with a zero-day delay is used, and its first row is taken. If there is
        ' none, Rows(0) raises an error handled by L0.
        Dim tmpEmailTemplate As DataTable = pt_mysql.MySql2DataTable("SELECT * FROM pt_opten_emailszoveg WHERE `Küldés ennyi nap múlva` = 0 ", conMySql_zaldavik_hu)
        Dim number_of_emails = 0
        cKezbesitesiEmailCim = ""
        For ii As Integer = 0 To tbl.Rows.Count - 1
            Dim targy As String = tmpEmailTemplate.Rows(0)("Tárgy")
            Dim Szoveg As String = tmpEmailTemplate.Rows(0)("Szöveg")

            'targy/szoveg csere
            Dim cKeresendok() As String = {"Cégnév", "Kapcsolattartó"}
            For kk As Integer = 0 To UBound(cKeresendok)
                targy = Replace(targy, "[" & cKeresendok(kk) & "]", tbl.Rows(ii)(cKeresendok(kk)))
                Szoveg = Replace(Szoveg, "[" & cKeresendok(kk) & "]", tbl.Rows(ii)(cKeresendok(kk)))
            Next
            Dim Leiratkozo_link As String = "https://zaldavik.hu/leiratkozas?" & tbl.Rows(ii)("SID")
            Szoveg = Replace(Szoveg, "[LeiratkozóLink]", Leiratkozo_link)


            ' Elküldés és adatbázis frissítés
            cKezbesitesiEmailCim = tbl.Rows(0)("Kézbesítési e-mail cím")

            'küld az email-t és updatel
            Dim mailer = New cls_Mailer({cKezbesitesiEmailCim}, targy, Szoveg, "", "", "", "", 0, False, Nothing, Nothing, "", "", "", 30000, True)
            ' The sent timestamp is stored only after a successful send. A failed send leaves the
            ' company as the first candidate for the next call.
            If mailer.Kuldes() Then
                number_of_emails += 1
                pt_mysql.MySql2DataTable("UPDATE pt_opten_cegadatok SET `Hírlevél1 kiküldve`=NOW() WHERE `id`=" & tbl.Rows(0)("id"), conMySql_zaldavik_hu)
            End If
            mailer = Nothing
        Next
        If number_of_emails > 0 Then
            pt.frm_Main_ref.nti_PtRobot.ShowBalloonTip(3000, "Robot - opten", "Új ügyfel " & cKezbesitesiEmailCim & " kiküldve.", ToolTipIcon.Info)
        End If

        PtMySqlKapcsolatClose()

        Exit Sub
L0:
        PtMySqlKapcsolatClose()
        HibaEmail("Hiba: OptenZipFileFeldolgozasa", Err.Description)

    End Sub


    ''' <summary>
    ''' Builds a new connection on every call and stores it in conMySql_zaldavik_hu, replacing any
    ''' earlier object. A failure to open is shown as a balloon and returned as False.
    ''' </summary>
    Private Function PtMySqlKapcsolatOpen() As Boolean
        Dim mySql_str As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder

        mySql_str.Server = "srv4.zaldavik.hu"
        mySql_str.Database = "zaldavik_hu"
        mySql_str.UserID = "IVR"
        mySql_str.Password = pt.DecryptData("")
        mySql_str.Port = 3306
        mySql_str.CharacterSet = "utf8mb4"
        conMySql_zaldavik_hu = New MySql.Data.MySqlClient.MySqlConnection
        conMySql_zaldavik_hu.ConnectionString = mySql_str.GetConnectionString(True)

        Try
            conMySql_zaldavik_hu.Open()
            Return True
        Catch ex As Exception
            pt.frm_Main_ref.nti_PtRobot.ShowBalloonTip(3000, "Robot", ex.Message, ToolTipIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Closes the connection but leaves the object in the field, so later IsNothing checks still
    ''' find it.
    ''' </summary>
    Private Sub PtMySqlKapcsolatClose()
        If Not IsNothing(conMySql_zaldavik_hu) Then
            conMySql_zaldavik_hu.Close()
        End If

    End Sub

    ''' <summary>
    ''' Mails an offer for module 11 to one customer per run. The query picks, oldest invoicing date
    ''' first, one adoszam8 that has an invoiced module 10 order within the past year, has not been
    ''' mailed yet and has no module 11 order. The contact data come from that customer's newest
    ''' invoiced order.
    ''' </summary>
    Public Sub UpSale_bejovo_szamlak_nyilvantartasa_modul()
        If nUpSale_bejovo_szamlak_nyilvantartasa_modulKuldesPercenkent_szamlalo < nUpSale_bejovo_szamlak_nyilvantartasa_modulKuldesPercenkent Then
            nUpSale_bejovo_szamlak_nyilvantartasa_modulKuldesPercenkent_szamlalo += 1
            Exit Sub
        End If

        nUpSale_bejovo_szamlak_nyilvantartasa_modulKuldesPercenkent_szamlalo = 0
        ' A connection is opened only when the field has never been set. An object left in the
        ' field by an earlier call is used as it stands.
        If IsNothing(conMySql_zaldavik_hu) Then PtMySqlKapcsolatOpen()


        Dim tblRendelesek = pt_mysql.MySql2DataTable("SELECT DISTINCT kulso.adoszam8, kulso.`Számlázás dátuma` " &
                                    "FROM rendeles kulso " &
                                    "JOIN rendeles_MOST_modulok ON rendeles_MOST_modulok.rendeles_ID = kulso.id " &
                                    "WHERE kulso.mit = 'MOST' " &
                                    "AND rendeles_MOST_modulok.pt_most_modulok_ID = 10 " & ' Számlázó Program Modul
                                    "AND kulso.`Számlázás dátuma` >= DATE_SUB(CURDATE(), INTERVAL 1 YEAR) " &
                                    "AND kulso.`Számlázás dátuma` <> '0000-00-00' " &
                                    "AND kulso.upsel_bejovo_szamlak_nyilvantartasa_modul_kikuldve_datum = '0000-00-00' " &
                                    "AND NOT EXISTS (SELECT 1 FROM rendeles " &
                                    "JOIN rendeles_MOST_modulok ON rendeles_MOST_modulok.rendeles_ID = rendeles.id " &
                                    "WHERE rendeles.mit = 'MOST' " &
                                    "AND rendeles_MOST_modulok.pt_most_modulok_ID = 11 " & ' Bejövő Számlák Nyilvántartása Modul
                                    "AND rendeles.adoszam8 = kulso.adoszam8 " &
                                    ") " &
                                    "ORDER BY kulso.`Számlázás dátuma` ASC LIMIT 1;", conMySql_zaldavik_hu)

        ' The outer query has LIMIT 1, so m is only ever 0, and Rows(m) below is the single
        ' contact row.
        For m As Integer = 0 To tblRendelesek.Rows.Count - 1
            Dim tblUpSaleUgyfel = pt_mysql.MySql2DataTable(
                                    "SELECT `kontakt`,`email`,`ceg`,`SID`,`aktivalokod`,`id` FROM rendeles " &
                                    "WHERE `adoszam8`='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(tblRendelesek.Rows(m)("adoszam8").ToString()) & "' " &
                                    "AND `Számlázás dátuma` <> '0000-00-00' " &
                                    "ORDER BY `id` DESC " &
                                    "LIMIT 1",
                                    conMySql_zaldavik_hu
                                    )

            ' A customer is skipped unless exactly one invoiced order supplies its contact data.
            If tblUpSaleUgyfel.Rows.Count <> 1 Then Continue For

            Dim cTargyhoz As String = "Tegye rendbe vállalkozása számláit – könyvelője is hálás lesz érte"
            Dim szoveg = ""
            ' The order link carries the customer's activation code, and the unsubscribe link
            ' carries the SID from the same row.
            Dim aktivalokodKAV As String = "https://most.zaldavik.hu/megrendeles?aktivalokod=" & tblUpSaleUgyfel.Rows(m)("aktivalokod") & "&modul_csomag=11" ' Rendelés link Bejövő Számlák Nyilvántartása Modul-hoz
            Dim leiratkozo_link As String = "https://zaldavik.hu/leiratkozas.php?sid=" & tblUpSaleUgyfel.Rows(m)("SID")
            Dim cEmail As String
            cEmail = tblUpSaleUgyfel.Rows(m)("email")

            szoveg = szoveg & "Kedves " & pt.AmelyikAdatNemUres(tblUpSaleUgyfel.Rows(m)("kontakt"), tblUpSaleUgyfel.Rows(m)("ceg")) & ",<br>"
            szoveg = szoveg & "<br>"
            szoveg = szoveg & "Unja már, hogy hónap végén számlák után kell kutatnia a könyvelés részére? És amikor hetekkel vagy akár évekkel később kell előkeresni egy számlát, ami lehet, hogy nem is létezik?<br>"
            szoveg = szoveg & "<br>"
            szoveg = szoveg & "Tegyen rendet MOST és egészítse ki meglévő <a href='https://most.zaldavik.hu/szamlazo_program_modul'>Számlázó Program Modul</a>-ját!<br>"
            szoveg = szoveg & "<br>"
            szoveg = szoveg & "A <a href='https://most.zaldavik.hu/bejovo_szamlak_nyilvantartasa_modul'>Bejövő Számlák Nyilvántartása Modul</a> lényegesen egyszerűsíti vállalkozása számlakezelését:<br>"
            szoveg = szoveg & "– gyors rögzítés mert automatikusan letöltődnek a NAV rendszeréből,<br>"
            szoveg = szoveg & "– figyelmeztetést kap, ha egy számlát még nem rögzített,<br>"
            szoveg = szoveg & "– a számla képe csatolható, papíros esetben szkennelhető vagy fotózható,<br>"
            szoveg = szoveg & "– nem vesznek el a beérkezett számlák,<br>"
            szoveg = szoveg & "– másodpercek alatt visszakereshetők akár több évre visszamenőleg,<br>"
            szoveg = szoveg & "– a pénzügyi teljesítés is nyomon követhető,<br>"
            szoveg = szoveg & "– és könyvelőjével is többféle módon megoszthatja a beérkezett számlákat.<br>"
            szoveg = szoveg & "<br>"
            szoveg = szoveg & "A modul megrendeléséhez kattintson az alábbi linkre:<br>"
            szoveg = szoveg & "<a href='" & aktivalokodKAV & "'>" & aktivalokodKAV & "</a><br>"
            szoveg = szoveg & "<br>"
            szoveg = szoveg & "A rendelés leadása után e-mailben díjbekérőt küldünk, amely alapján utalással teljesítheti a megrendelést.<br>"
            szoveg = szoveg & "<br>"
            szoveg = szoveg & "Bármilyen kérdés esetén is szívesen állunk rendelkezésére, akár képernyő megosztással!<br>"
            szoveg = szoveg & "<br>"
            szoveg = szoveg & "ZaldaVik Kft.<br>"
            szoveg = szoveg & "<a href='https://zaldavik.hu'>https://zaldavik.hu</a><br>"
            szoveg = szoveg & "<a href='tel:+3615550100'>+36 1 555 0100</a><br>"
            szoveg = szoveg & "<br>"
            szoveg = szoveg & "<small>Amennyiben nem szeretne tőlünk további ajánlatokat kapni, kérjük kattintson <a href='" & leiratkozo_link & "'>ide</a>.</small><br>"

            Dim mailer = New cls_Mailer({cEmail},
                        cTargyhoz,
                        szoveg, "", "", "", "", 0, False, Nothing, Nothing, "", "", "", 30000, True)
            Dim cSql As String


            ' The sent date is written to every order row of that adoszam8, which drops the
            ' customer from future selections. A failed send writes nothing, so the same customer
            ' is picked again on the next run.
            If mailer.Kuldes() Then
                cSql = "UPDATE rendeles SET upsel_bejovo_szamlak_nyilvantartasa_modul_kikuldve_datum = CURDATE() WHERE adoszam8 = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(tblRendelesek.Rows(m)("adoszam8").ToString()) & "'"
                pt_mysql.MySql2DataTable(cSql, conMySql_zaldavik_hu)
            End If


        Next


    End Sub


End Class
