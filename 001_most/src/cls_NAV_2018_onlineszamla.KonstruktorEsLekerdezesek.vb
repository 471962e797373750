' Talks to the NAV online invoice service through the OnlineSzamla library. The constructor
' gathers credentials, test or live mode, the timeout and the schema paths from its arguments or
' the registry, and pushes them into the shared Utils settings that the request objects rely on,
' so an instance must be fully constructed before any query. Each query builds a request object,
' sets software identification and parameters, calls GenXML and Send, then reads o.response; an
' empty response is treated as failure. queryTransactionStatus and queryTaxPayer wrap their _do
' workers in a task with a nNavTimeOutInSec limit so a silent service cannot block the caller
' forever. MainStatusz shows a status text before a request and is cleared before each return.
Imports System.IO
Imports System.Threading
Imports OnlineSzamla


Partial Public Class cls_NAV_2018_onlineszamla

    Dim cSzamlaXmlNeve As String = ""

    ''' <summary>
    ''' Seconds the wrappers wait for a NAV reply; the constructor replaces it from the registry and
    ''' falls back to 15 when the stored value is not positive.
    ''' </summary>
    Private nNavTimeOutInSec As Integer = 15

    ''' <summary>
    ''' Appended to timeout messages so the user is told where to look when the service is down.
    ''' </summary>
    Private Const cNavKikapcsolasUtmutato As String = "NAV Online Számla Rendszer üzemzavara esetén:" & vbNewLine &
            "https://support.example/nav-online-szamla-rendszer-uzemzavara-eseten" & vbNewLine


    Private cAfaKulcsSzerintiKotelezoCustomerVatStatus As String = ""
    ''' <summary>
    ''' Path of invoiceData.xsd in the executable's folder, set by the constructor;
    ''' SzamlaXmlValidacio copies it beside the invoice XML and validates against it.
    ''' </summary>
    Private cXSDFilePath As String = ""
    ''' <summary>
    ''' Companion schemas; SzamlaXmlValidacio copies them into the same folder as the main schema
    ''' before validation.
    ''' </summary>
    Private cCommonXSDFilePath As String = ""
    Private cInvoiceBaseXSDFilePath As String = ""

    ''' <summary>
    ''' Runs queryTransactionStatus_do on a thread-pool task and waits at most nNavTimeOutInSec
    ''' seconds. On timeout it shows an error, clears the status bar and returns "..."; the task
    ''' itself is not stopped and may still finish later. Otherwise the worker's status string is
    ''' returned unchanged.
    ''' </summary>
    Public Overloads Function queryTransactionStatus(ByVal tranzakcioID As String) As String

        Dim oTask As Task(Of String) = Task.Run(Function() queryTransactionStatus_do(tranzakcioID))
        ' Wait returns False on timeout; if the worker threw, Wait raises an AggregateException
        ' here instead.
        Dim success = oTask.Wait(TimeSpan.FromSeconds(nNavTimeOutInSec))

        If Not success Then
            HibaUz("A NAV rendszere nem válaszolt " & nNavTimeOutInSec & " másodpercen belül. Számla státuszának lekérése sikertelen." & vbNewLine &
            "NAV Online Számla Rendszer üzemzavara esetén:" & vbNewLine &
            "https://support.example/nav-online-szamla-rendszer-uzemzavara-eseten" & vbNewLine, Err.GetException, False, False, False, "")
            MainStatusz("")
            Return "..."
        End If
        Return oTask.Result

    End Function

    ''' <summary>
    ''' Queries one transaction and maps the first processing result's invoiceStatus to "DONE",
    ''' "ABORTED", "PROCESSING", "RECEIVED" or "SAVED". "..." comes back when the response is empty,
    ''' funcCode is not OK, there are no processing results, or the status is not one of these. An
    ''' ABORTED result with INVOICE_NUMBER_NOT_UNIQUE becomes "DONE" when NAV's copy of the invoice
    ''' matches freshly generated local XML.
    ''' </summary>
    Private Overloads Function queryTransactionStatus_do(ByVal tranzakcioID As String) As String

        MainStatusz("Számla ellenőrzése NAV Online Számla rendszerben...")

        Dim o = New OnlineSzamla.SzlaQueryTransactionStatus()
        ' oSoftwareType is prepared by SoftwareType_Ini in the constructor.
        o.software = oSoftwareType

        o.SetTransactionID(tranzakcioID)
        o.returnOriginalRequest = False

        Dim s = o.GenXML()
        ' Send fills o.response; the code below treats an empty response as no usable answer.
        o.Send(s)
        If Not String.IsNullOrEmpty(o.response) Then

            If o.InvoiceStatus.result.funcCode = FunctionCodeType.OK Then
                If o.InvoiceStatus.result.message IsNot Nothing Then
                End If
                If o.InvoiceStatus.processingResults IsNot Nothing Then
                    Dim processingResults = o.getProcessingResultArray()
                    ' Only the first processing result is inspected; an empty array would throw
                    ' here.
                    Dim res = processingResults.ToList()(0)
                    MainStatusz("")
                    Select Case res.invoiceStatus
                        Case InvoiceStatusType.ABORTED
                            ' NAV refuses an invoice number it already holds, so this branch
                            ' checks whether the stored invoice is this very one.
                            If res.validationErrorCode = "INVOICE_NUMBER_NOT_UNIQUE" Then
                                ' Finds the local invoice by its stored transaction ID, with
                                ' apostrophes doubled so the ID stays a string literal; Rows(0)
                                ' below assumes a row was found.
                                Dim dtSzamla As DataTable = pt.SQL.Sql2DataTable("SELECT [Bizonylat sorszám],[id] FROM pt_m_bizonylat_fej WHERE [NAV Online Számla TransactionID]='" & Replace(tranzakcioID, "'", "''") & "' LIMIT 1", False, Nothing)
                                Dim cSzamlaXmlNeve As String = ""
                                Dim cSzamlaXml As String = ""
                                Dim cSzamlaSorszama As String = dtSzamla.Rows(0)("Bizonylat sorszám")
                                ' The comparison runs only when QueryInvoicedata returns True for
                                ' the invoice number, with cSzamlaXml holding the XML it supplies.
                                If QueryInvoicedata(cSzamlaSorszama, cSzamlaXml, cSzamlaXmlNeve, "-", "") Then
                                    ' Szamla2Xml_30 regenerates the local invoice's XML and
                                    ' returns the file path, whose text is then read.
                                    Dim cTmpXmlNeve As String = Szamla2Xml_30(CInt(dtSzamla.Rows(0)("id")))
                                    Dim cSzamlaXmlTartalom As String = File.ReadAllText(cTmpXmlNeve)
                                    ' Hiába van olyan, hogy INVOICE_NUMBER_NOT_UNIQUE, ttől még ha az XML megegyezik akkor a számla kiküldése befejeződött.
                                    If KetSzamlaXmlAzonos(cSzamlaXmlTartalom, cSzamlaXml) Then
                                        MainStatusz("")
                                        Return "DONE"
                                    End If
                                End If

                            End If
                            ' Any other abort reason, or XML that differs, stays "ABORTED".
                            MainStatusz("")
                            Return "ABORTED"
                        '(0x0003): A számla sikeresen befogadva és feldolgozva.
                        Case InvoiceStatusType.DONE
                            MainStatusz("")
                            Return "DONE"
                        Case InvoiceStatusType.PROCESSING
                            MainStatusz("")
                            Return "PROCESSING"
                        Case InvoiceStatusType.RECEIVED
                            MainStatusz("")
                            Return "RECEIVED"
                        Case InvoiceStatusType.SAVED
                            MainStatusz("")
                            Return "SAVED"
                        Case Else
                            MainStatusz("")
                            Return "..."
                    End Select

                End If


            End If
        End If
        ' Reached for an empty response, a non-OK funcCode or missing processing results.
        MainStatusz("")
        Return "..."
    End Function

    ''' <summary>
    ''' Older status query: returns "" in demo mode and "..." when the token exchange yields
    ''' nothing. It returns the raw invoiceStatus text read from the response XML instead of mapping
    ''' the enum. An empty response shows the error XML and messages in a dialog. Any exception,
    ''' including a failed XDocument.Parse, is turned into "...".
    ''' </summary>
    Public Function queryInvoiceStatus_regi(ByVal tranzakcioID As String) As String
        If lDemo Then Return ""

        Try
            Dim exchangeToken As String = tokenExchange("")
            If String.IsNullOrEmpty(exchangeToken) Then
                Return "..."
            End If

            Dim o = New OnlineSzamla.SzlaQueryTransactionStatus()

            o.SetTransactionID(tranzakcioID)
            o.returnOriginalRequest = False

            Dim s = o.GenXML()
            o.Send(s)
            If Not String.IsNullOrEmpty(o.response) Then
                Dim myxResponse As XDocument = XDocument.Parse(o.response)

                If o.InvoiceStatus.result.funcCode = FunctionCodeType.OK Then
                    If o.InvoiceStatus.processingResults IsNot Nothing Then
                        Dim invoiceStatus As String = pt.XmlbolEgyErtekKiolvas(o.response, "invoiceStatus")
                        ' A missing element reads as "", which is normalised to the same "..."
                        ' placeholder the other paths return.
                        If invoiceStatus = "" Then invoiceStatus = "..."
                        Return invoiceStatus
                    Else
                        Return "..."
                    End If

                    '(0x0003): A számla sikeresen befogadva és feldolgozva.

                Else
                    Return "..."
                End If
            Else
                ' With no response the error response is parsed instead; if that is not XML
                ' either, the Catch returns "...".
                Dim myxResponse As XDocument = XDocument.Parse(o.errorresponse)
                MsgBox_RichTextBox(myxResponse.ToString, OnlineSzamla.Utils.writeErrorMessages(o), s, x("Számla NAV online státuszának lekérése közben hiba történt. A fenti szöveg és táblázat áttekintésével további információ kapható a hiba okáról amit javítani kell."))
                Return "..."
            End If

        Catch ex As Exception
            Return "..."
        End Try

    End Function

    'VISSZA lista esetén elemen: processingResults.validationErrorCode , 

    ''' <returns> OnlineSzamla.SzlaQueryTransactionStatus.StatusResultType() </returns>
    Public Function queryInvoiceStatus2Object(ByVal tranzakcioID As String)
        ' With no As clause the function returns Object. A caller can get the processing result
        ' array, Nothing when the response is empty, not OK, has no results or throws, or the
        ' Boolean False when the token exchange yields nothing.
        Try
            Dim exchangeToken As String = tokenExchange("")
            If String.IsNullOrEmpty(exchangeToken) Then
                Return False
            End If

            Dim o = New OnlineSzamla.SzlaQueryTransactionStatus()

            o.software = oSoftwareType


            o.SetTransactionID(tranzakcioID)
            o.returnOriginalRequest = False

            Dim s = o.GenXML()
            o.Send(s)
            If Not String.IsNullOrEmpty(o.response) Then
                Dim myxResponse As XDocument = XDocument.Parse(o.response)

                If o.InvoiceStatus.result.funcCode = FunctionCodeType.OK Then
                    If o.InvoiceStatus.processingResults IsNot Nothing Then
                        Return o.getProcessingResultArray()
                    Else
                        Return Nothing
                    End If

                    '(0x0003): A számla sikeresen befogadva és feldolgozva.

                Else

                    Return Nothing
                End If
            Else

                Return Nothing
            End If

        Catch ex As Exception
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Returns c with every apostrophe replaced by a double quote, e.g. a'b becomes a"b.
    ''' </summary>
    Private Function xv(c As String)
        Return Replace(c, "'", """")
    End Function

    ''' <summary>
    ''' Returns early without configuring anything in three cases: demo mode with no demo tax number
    ''' given or stored, no login passed and no technical user set up, or, outside demo, a company
    ''' tax number that is not in Hungarian format. In those cases Utils and the schema paths keep
    ''' their previous or empty values. Otherwise credentials come from the arguments, or from the
    ''' registry when cLogin_ is empty. A login that is still empty, or a missing invoiceData.xsd,
    ''' raises an error.
    ''' </summary>
    Public Sub New(Optional ByVal cLogin_ As String = "",
                               Optional ByVal cPassword_ As String = "",
                               Optional ByVal cSignKey_ As String = "",
                               Optional ByVal cDecKey_ As String = "",
                               Optional lTeszt_ As Boolean = False,
                               Optional cProxyHasznalata_ As String = "Nincs",
                               Optional cProxyCimEsPort_ As String = "",
                               Optional cProxyFelhasznalonev_ As String = "",
                               Optional cProxyJelszo_ As String = "",
                               Optional lProxyBypass_ As Boolean = False, Optional cDemoAdoszam As String = "")


        If lDemo Then
            If pt.Strim(cDemoAdoszam, "", False) = "" And pt.RegRead_AB("OnlineNav2018_DemoAdoszam", "", True, 0) = "" Then
                Return
            End If
        End If

        If cLogin_ = "" Then
            If Not pt_nav.NavTechnikaiFelhasznaloBeallitva() Then
                Return
            End If
        End If

        If Not lDemo Then
            If Not MagyarAdoszam(drPt_t_cegadatok("Adószám")) Then
                Return
            End If
        End If

        ' The registry text goes through Sval; e.g. "30" gives 30, while "0" or "-5" fall back to
        ' 15 on the next line.
        nNavTimeOutInSec = Convert.ToInt32(pt.Sval(RegRead_AB("OnlineNav2018_TimeOutMp", CStr(15), True, 0)))
        If Not nNavTimeOutInSec > 0 Then nNavTimeOutInSec = 15

        SoftwareType_Ini()

        Dim cPostFix As String = ""

        Dim oAppSettings As AppSettings = New AppSettings()
        'ini
        Utils.Initparams()

        ' Test mode comes from the registry only when no credentials were passed in; a stored 0
        ' means live and any other number means test.
        If cLogin_ = "" Then
            lTeszt = If(RegRead_AB("OnlineNav2018_teszt_bekapcsolva", CStr(0), True, 0) = 0, False, True)
        Else
            lTeszt = lTeszt_
        End If

        ' NAV 3.0 Deménél mindig éles rendszert használunk.
        If lDemo And RegRead_AB("OnlineNav2018_DemoAdoszam", "", True, 0) <> "" Then
            lTeszt = False
        End If

        ' The suffix selects a separate set of registry keys for test credentials, e.g.
        ' OnlineNav2018_FelhasznaloNev_teszt instead of OnlineNav2018_FelhasznaloNev.
        If lTeszt Then cPostFix = "_teszt"
        Utils.tesztUsed = lTeszt
        If cLogin_ = "" Then
            cLogin_ = RegRead_AB("OnlineNav2018_FelhasznaloNev" & cPostFix, "", True, 0)
            ' The password is stored encrypted and decrypted here; the keys are read as stored.
            cPassword_ = pt.DecryptData(RegRead_AB("OnlineNav2018_Jelszo" & cPostFix, "", True, 0))
            cSignKey_ = RegRead_AB("OnlineNav2018_XmlAlairokulcs" & cPostFix, "", True, 0)
            cDecKey_ = RegRead_AB("OnlineNav2018_XmlCserekulcs" & cPostFix, "", True, 0)
            cProxyHasznalata_ = RegRead_AB("OnlineNav2018_ProxyHasznalata", "", True, 0)
            cProxyCimEsPort_ = RegRead_AB("OnlineNav2018_ProxyCimEsPort", "", True, 0)
            cProxyFelhasznalonev_ = RegRead_AB("OnlineNav2018_ProxyFelhasznalonev", "", True, 0)
            cProxyJelszo_ = RegRead_AB("OnlineNav2018_Proxy_jelszo", "", True, 0)
            lProxyBypass_ = IIf(Sval(RegRead_AB("OnlineNav2018_Proxy_BypassLocal", "", True, 0)) = 0, False, True)
        Else
        End If

        ' Still empty after the registry read means no login is configured, so construction fails
        ' with a raised error.
        If cLogin_ = "" Then
            Err.Raise(1, , "NAV Online Számla illesztés nem működik mert nincs megfelelően beállítva. XSD fájl: '" & cXSDFilePath & "'")

        Else
            Utils.login = cLogin_

            If lDemo Then
                ' Only the first 8 characters, the base number, are used, e.g. "12345678-1-12"
                ' gives "12345678".
                Utils.taxNumber = pt.SLeft(RegRead_AB("OnlineNav2018_DemoAdoszam", "", True, 0), 8)
            Else
                Utils.taxNumber = pt.SLeft(drPt_t_cegadatok("Adószám"), 8)
            End If

            ' In a development build running in demo mode, a fixed tax number overrides the one
            ' read above.
            If Fejlesztes() And lDemo Then Utils.taxNumber = "14319813"

            Utils.password = cPassword_
            Utils.signKey = cSignKey_
            Utils.decKey = cDecKey_
            Utils.tesztUsed = lTeszt

            If cProxyHasznalata_ <> "Nincs" Then
                'Továbbá szükség esetén beállíthatjuk a proxy adatokat. Amennyiben nem adjuk hozzá, akkor az alapértelmezett Web Proxy lesz használva a .config fájlban.

            End If

            ' Also kept in instance fields alongside the shared Utils settings.
            cLogin = cLogin_
            cPassword = cPassword_
            cSignKey = cSignKey_
            cDecKey = cDecKey_

            ' All three schemas are expected in the executable's folder.
            cXSDFilePath = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) & "\invoiceData.xsd"
            cCommonXSDFilePath = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) & "\common.xsd"
            cInvoiceBaseXSDFilePath = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) & "\invoiceBase.xsd"

            ' In a development environment fresh copies overwrite them; a failed copy is ignored
            ' so construction can continue with whatever files exist.
            If Fejlesztes() Then
                Try
                    File.Copy("C:\ZALDAVIK\VALVATRA\2021\LETOLTESEK\DLL\PUB\invoiceData.xsd", cXSDFilePath, True)
                Catch ex As Exception
                    ' Gondoskodik róla, hogy a program ne DEV környezetben miatt ne legyen baj
                End Try
                Try
                    File.Copy("C:\ZALDAVIK\VALVATRA\2021\LETOLTESEK\DLL\PUB\common.xsd", cCommonXSDFilePath, True)
                Catch ex As Exception
                    ' Gondoskodik róla, hogy a program ne DEV környezetben miatt ne legyen baj
                End Try
                Try
                    File.Copy("C:\ZALDAVIK\VALVATRA\2021\LETOLTESEK\DLL\PUB\invoiceBase.xsd", cInvoiceBaseXSDFilePath, True)
                Catch ex As Exception
                    ' Gondoskodik róla, hogy a program ne DEV környezetben miatt ne legyen baj
                End Try
            End If

            ' Only the main schema is checked here; SzamlaXmlValidacio checks all three after
            ' copying them.
            If Not File.Exists(cXSDFilePath) Then
                Err.Raise(1, , "NAV Online Számla illesztés nem működik mert fájl nem található: " & cXSDFilePath)
            Else

            End If
        End If

    End Sub


    ''' <summary>
    ''' True only when tokenExchange leaves cErrorMessage empty; the token value itself is
    ''' discarded.
    ''' </summary>
    Public Function BejelentkezesOk(Optional ByRef cErrorMessage As String = "") As Boolean
        Dim exchangeToken As String = tokenExchange(cErrorMessage)
        If cErrorMessage = "" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Timeout wrapper for queryTaxPayer_do. ByRef parameters cannot be captured in a lambda, so
    ''' the worker fills locals, packs them into QueryTaxPayerResult, and they are copied back to
    ''' the caller only after the wait completes in time.
    ''' </summary>
    Public Overloads Function queryTaxPayer(ByVal cTaxNumber As String, Optional ByRef cMsg As String = "",
                                   Optional ByRef lError As Boolean = False,
                                   Optional ByRef dUtolsoModositasDatuma As Date = Nothing,
                                   Optional ByRef oTaxPayerDatas As OnlineSzamla.taxPayerDatas = Nothing) As Boolean

        Dim cts = New CancellationTokenSource()
        Dim token As CancellationToken = cts.Token

        Dim oTask = Task(Of QueryTaxPayerResult).Factory.StartNew(Function()
                                                                        Dim cMsgBelso As String = ""
                                                                        Dim lErrorBelso As Boolean = False
                                                                        Dim dDatumBelso As Date = Nothing
                                                                        Dim oDatasBelso As OnlineSzamla.taxPayerDatas = Nothing
                                                                        Dim oEredmeny As New QueryTaxPayerResult()
                                                                        oEredmeny.Result = queryTaxPayer_do(cTaxNumber, cMsgBelso, lErrorBelso, dDatumBelso, oDatasBelso)
                                                                        oEredmeny.Message = cMsgBelso
                                                                        oEredmeny.ErrorOccurred = lErrorBelso
                                                                        oEredmeny.LastModificationDate = dDatumBelso
                                                                        oEredmeny.TaxPayerData = oDatasBelso
                                                                        Return oEredmeny
                                                                    End Function,
                                         token)

        Dim success = oTask.Wait(TimeSpan.FromSeconds(nNavTimeOutInSec))

        If Not success Then
            ' Cancelling only keeps the task from starting if it is still queued; the delegate
            ' never checks the token, so a request already under way continues.
            cts.Cancel()
            MainStatusz("")
            cMsg = "A NAV rendszere nem válaszolt a megadott " & nNavTimeOutInSec & " másodpercen belül, az adószám ellenőrzése nem történt meg."
            cMsg += vbNewLine
            cMsg += cNavKikapcsolasUtmutato
            lError = True
            Return False
        End If
        Dim res As QueryTaxPayerResult = oTask.Result
        cMsg = res.Message
        lError = res.ErrorOccurred
        dUtolsoModositasDatuma = res.LastModificationDate
        oTaxPayerDatas = res.TaxPayerData
        Return res.Result
    End Function

    ''' <summary>
    ''' Checks a tax number against NAV and fills the caller's message, date and data. Demo mode
    ''' with no demo tax number, or no NAV settings at all, counts as success without any request. A
    ''' bad format returns False with lError untouched. A failed login sets lError, while an unknown
    ''' number leaves it False. Runtime errors end in the hiba handler, which reports and returns
    ''' False.
    ''' </summary>
    Public Overloads Function queryTaxPayer_do(ByVal cTaxNumber As String, Optional ByRef cMsg As String = "",
                                   Optional ByRef lError As Boolean = False,
                                   Optional ByRef dUtolsoModositasDatuma As Date = Nothing,
                                   Optional ByRef oTaxPayerDatas As OnlineSzamla.taxPayerDatas = Nothing) As Boolean

        ' Routes every runtime error, including the Err.Raise on an empty response, to the hiba
        ' label.
        On Error GoTo hiba

        If lDemo And RegRead_AB("OnlineNav2018_DemoAdoszam", "", True, 0) = "" Then
            lError = False
            Return True
        End If

        If Not NavOnlineSzamlaValamiBeallitva(True) Then
            lError = False
            Return True
        End If


        MainStatusz("Adószám ellenőrzése NAV Online Számla rendszerben...")

        ' The format check runs before the login check, so a malformed number makes no network
        ' call.
        If Not MagyarAdoszam(cTaxNumber) Then
            cMsg = "Nem magyarországi (12345678-1-12) formátumú az adószám: '" & cTaxNumber & "'"
            MainStatusz("")
            Return False
        End If

        ' BejelentkezesOk's own message is replaced by a fixed text for the user.
        If Not BejelentkezesOk(cMsg) Then
            cMsg = "NAV Online Számla rendszer belépési adatok hibásan vannak beállítva! Az adószám ellenőrzés nem működik."
            lError = True
            MainStatusz("")
            Return False
        End If

        Dim o = New SzlaQueryTaxpayer()
        o.software = oSoftwareType

        ' NAV is asked about the 8-digit base number only.
        o.SetTaxNumber(pt.SLeft(cTaxNumber, 8))

        Dim s = o.GenXML()
        Dim mySentXDoc As XDocument = XDocument.Parse(s)
        o.Send(s)
        If Not String.IsNullOrEmpty(o.response) Then
            lError = False
            Dim myxResponse As XDocument = XDocument.Parse(o.response)

            ' NAV answered, so the outcome below is not an error even when the number is unknown.
            lError = False
            If o.isValidTaxpayer Then
                cMsg = o.getTaxPayerDatas.taxpayerName & ", " & o.getTaxPayerDatas.postalCode & " " & o.getTaxPayerDatas.city & ", " &
                       o.getTaxPayerDatas.streetName & " " & o.getTaxPayerDatas.publicPlaceCategory & " " &
                       o.getTaxPayerDatas.building & " " & o.getTaxPayerDatas.number & " " & o.getTaxPayerDatas.door
                ' Collapses the double spaces left by blank address parts, e.g. "Fő" + " " + "" +
                ' " " + "1" gives "Fő 1"; a single pass turns three spaces into two.
                cMsg = Replace(cMsg, "  ", " ")
                dUtolsoModositasDatuma = o.infoDate
                oTaxPayerDatas = o.getTaxPayerDatas
                MainStatusz("")
                Return True
            Else
                cMsg = "Az adószám a NAV rendszerében ismeretlen."
                MainStatusz("")
                lError = False
                Return False
            End If

        Else
            lError = True
            ' Raising sends control to hiba so the failure is shown to the user.
            Err.Raise(1, , "Lekérés üres választ adott vissza.")
            MainStatusz("")
            Return False
        End If

' Clears the status, shows the current exception and returns False; lError keeps whatever value it
' held when the error occurred.
hiba:
        MainStatusz("")
        HibaUz("Adószám ellenőrzése a nav rendszerében nem sikerült.", Err.GetException, False, False, False, "")
        Return False

    End Function

    ''' <summary>
    ''' Validates the invoice XML file against the NAV schema; demo mode always passes. The three
    ''' schemas are copied into the XML's folder, overwriting any copies there, and an error is
    ''' raised if any of them is missing afterwards. "XML OK" is the only success text. On failure
    ''' cMessage holds the validator text followed by the whole XML.
    ''' </summary>
    Public Function SzamlaXmlValidacio(ByVal cSzamlaXmlNeve As String, ByRef cMessage As String) As Boolean
        '##############################################################
        '                       validacio 
        '##############################################################
        If lDemo Then Return True
        Dim valResult As String = ""
        ' E.g. an invoice at C:\tmp\szla.xml gives C:\tmp\invoiceData.xsd.
        Dim cTmpXsdFileNeve As String = System.IO.Path.GetDirectoryName(cSzamlaXmlNeve) & "\" & System.IO.Path.GetFileName(cXSDFilePath)
        Dim cTmpCommonXsdFileNeve As String = System.IO.Path.GetDirectoryName(cSzamlaXmlNeve) & "\" & System.IO.Path.GetFileName(cCommonXSDFilePath)
        Dim cTmpInvoiceBaseXsdFileNeve As String = System.IO.Path.GetDirectoryName(cSzamlaXmlNeve) & "\" & System.IO.Path.GetFileName(cInvoiceBaseXSDFilePath)

        If Not File.Exists(cSzamlaXmlNeve) Then
            cMessage = "Számla NAV XML fájl nem található: " & cSzamlaXmlNeve
            ' Err.Raise throws to the caller with cMessage already set.
            Err.Raise(2, , cMessage)
            Return False
        End If


        ' Copy failures are swallowed; the existence checks below decide whether validation can go
        ' ahead.
        Try
            File.Copy(cXSDFilePath, cTmpXsdFileNeve, True)
        Catch ex As Exception
            ' Gondoskodik róla, hogy a program ne DEV környezetben miatt ne legyen baj
        End Try
        Try
            File.Copy(cCommonXSDFilePath, cTmpCommonXsdFileNeve, True)
        Catch ex As Exception
            ' Gondoskodik róla, hogy a program ne DEV környezetben miatt ne legyen baj
        End Try
        Try
            File.Copy(cInvoiceBaseXSDFilePath, cTmpInvoiceBaseXsdFileNeve, True)
        Catch ex As Exception
            ' Gondoskodik róla, hogy a program ne DEV környezetben miatt ne legyen baj
        End Try

        If Not File.Exists(cTmpXsdFileNeve) Then
            Err.Raise(1, , "Fájl nem található (cTmpXsdFileNeve):" & vbCrLf & cTmpXsdFileNeve)
        End If
        If Not File.Exists(cTmpCommonXsdFileNeve) Then
            Err.Raise(1, , "Fájl nem található (cTmpCommonXsdFileNeve):" & vbCrLf & cTmpCommonXsdFileNeve)
        End If
        If Not File.Exists(cTmpInvoiceBaseXsdFileNeve) Then
            Err.Raise(1, , "Fájl nem található (cTmpInvoiceBaseXsdFileNeve):" & vbCrLf & cTmpInvoiceBaseXsdFileNeve)
        End If

        ' Only the main schema path is given to the validator; the companion schemas sit in the
        ' same folder.
        valResult = OnlineSzamla.Utils.XsdXmlSchemaValidate(cSzamlaXmlNeve, cTmpXsdFileNeve)

        If valResult <> "XML OK" Then
            cMessage = valResult & vbCrLf & vbCrLf & "Tartalma:" & vbCrLf & System.IO.File.ReadAllText(cSzamlaXmlNeve)
            Return False
        End If
        cMessage = valResult
        Return True
    End Function


    ''' <summary>
    ''' Asks NAV whether an outbound invoice with this number exists. The query fields are set by
    ''' dotted property path through SetPropertyEx, and an empty response counts as not found.
    ''' </summary>
    Public Function QueryInvoiceCheck(ByVal cSzamlaSorszama As String) As Boolean
        MainStatusz("Számla létezésének lekérése NAV Online Számla renszeréből...")

        Dim o = New SzlaQueryInvoiceCheckRequest()
        o.software = oSoftwareType

        Dim varIsFoundInvoice As Boolean

        Dim direction As InvoiceDirectionType = InvoiceDirectionType.OUTBOUND

        Utils.SetPropertyEx(o, "invoiceNumberQuery.invoiceNumber", cSzamlaSorszama, True)
        Utils.SetPropertyEx(o, "invoiceNumberQuery.invoiceDirection", direction, True)

        Dim s = o.GenXML()
        Dim mySentXDoc As XDocument = XDocument.Parse(s)
        o.Send(s)
        If Not String.IsNullOrEmpty(o.response) Then
            Dim myxResponse As XDocument = XDocument.Parse(o.response)

            varIsFoundInvoice = o.isFoundInvoice

        Else

            varIsFoundInvoice = False

        End If

        MainStatusz("")
        Return varIsFoundInvoice

    End Function

End Class
