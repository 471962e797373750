' Sends one stored invoice to the NAV Online Számla service. Kuldes checks the preconditions (demo
' mode, VAT exemption settings, a Hungarian company tax number, a matching invoice header, network
' and NAV reachability), then builds the invoice XML and validates it against the schema. It then
' runs Kuldes_do on a worker task bounded by a timeout. Kuldes_do gets an exchange token through
' tokenExchange, picks create, modify or storno from the XML file name, sends the request and on
' success stores the transaction id and both XML messages on the header row. The field
' cSzamlaXmlNeve carries the generated file path from Kuldes to Kuldes_do, and oSoftwareType must
' be filled by SoftwareType_Ini before any request is built.
Imports Newtonsoft.Json.Linq
Imports most.cls_NAV_2018_onlineszamla
Imports OnlineSzamla

Partial Public Class cls_NAV_2018_onlineszamla

    Dim dtFej As DataTable
    Dim dtTetel As DataTable
    Dim dtAfa As DataTable
    Dim dtPt_t_cegadatok As DataTable

    'Új kód
    Dim oSoftwareType As OnlineSzamla.SoftwareType

    Dim cLogin As String
    Dim cPassword As String
    Dim cSignKey As String
    Dim cDecKey As String

    ''' <summary>
    ''' Copied into Utils.tesztUsed at the start of every Kuldes call that gets past the early
    ''' checks, so it affects the requests sent afterwards.
    ''' </summary>
    Dim lTeszt As Boolean

    Dim cProxyHasznalata As String
    Dim cProxyCimEsPort As String
    Dim cProxyFelhasznalonev As String
    Dim cProxyJelszo As String
    Dim lProxyBypass As Boolean

    Public Function Kuldes(ByVal nPt_m_bizonylat_fej_id As Integer, Optional ByRef cNavTranzaktionId As String = "", Optional ByVal lNavHibaEsetenAutoCloseHibauzenetre As Boolean = False) As Boolean
        ' nHiba marks the step reached, rising from 10 at the tax number check to 53 just before
        ' the send starts.
        Dim nHiba As Integer = 0
        pt.MainStatusz("Számla adatainak beküldése NAV Online Számla rendszerébe...")
        ' In demo mode nothing is sent and the call reports success.
        If lDemo Then
            pt.MainStatusz("")
            Return True
        End If

        Dim cHibaErre As String = ""
        If Not pt_nav.NAV30_AFA_mentesseg_beallitva(True, cHibaErre) Then
            pt.MainStatusz("")
            ' Err.Raise ends the call here, so callers see an error carrying cHibaErre rather than
            ' a False result.
            Err.Raise(1, , "ÁFA mentesség beállítása nem megfelelő." & vbCrLf & cHibaErre)
            Return False
        End If

        nHiba = 10
        ' If the company's own tax number is not Hungarian, no report is made and the invoice
        ' counts as handled.
        If Not pt.MagyarAdoszam(pt.drPt_t_cegadatok("Adószám")) Then
            pt.MainStatusz("")
            Return True
        End If

        'Tesztelés
        Utils.tesztUsed = Me.lTeszt

        Dim dr As DataTable
        ' Only returns a row if the block is not in register-only mode and the header has document
        ' type id 3, so other documents fall into the not-found error below.
        dr = pt.SQL.Sql2DataTable("Select pt_m_bizonylat_fej.[Bizonylat sorszám] FROM pt_m_bizonylat_fej LEFT JOIN pt_t_bizonylat_tombok On pt_t_bizonylat_tombok.id=pt_m_bizonylat_fej.[pt_t_bizonylat_tombok_id] WHERE pt_m_bizonylat_fej.[id]=" & nPt_m_bizonylat_fej_id & " And pt_t_bizonylat_tombok.[Bizonylatnyilvántartó üzemmód]=False And pt_m_bizonylat_fej.[pt_x_bizonylattipus_id]=" & 3 & " LIMIT 1")

        If dr.Rows.Count = 0 Then
            pt.MainStatusz("")
            Err.Raise(1, , "Számla fejlécsort nem találta, Bitonylat ID=" & nPt_m_bizonylat_fej_id)
            Return False
        End If

        ' A sequence number beginning with "tmp" marks an invoice that was never finalised, and it
        ' is rejected before anything is sent.
        If pt.SLeft(dr.Rows(0)("Bizonylat sorszám"), 3) = "tmp" Then
            pt.MainStatusz("")
            Err.Raise(1, , "Hibás adatbázis, hibás számla tartalom (tmp)!")
            Return False
        End If
        dr.Dispose()

        nHiba = 20

        'Töröljük az invoiceStatus-t, mert ezek új beküldésnél nem törlődtek és megcseszik a logikát
        pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej Set [NAV Online Számla TransactionID]='...',[NAV Online Számla invoiceStatus]='...' WHERE [id]=" & nPt_m_bizonylat_fej_id)

        If Not My.Computer.Network.IsAvailable Then
            pt.MainStatusz("")
            Err.Raise(1, , "Nincs számítógép hálózati kapcsolat!")
            Return False
        End If

        nHiba = 30
        If Not pt.NavRendszereElerheto() Then
            pt.MainStatusz("")
            Err.Raise(1, , "Nincs internet kapcsolat vagy a NAV rendszere nem elérhető.")
            Return False
        End If

        'Elkészíti a Számla XML file-t.
        cSzamlaXmlNeve = Szamla2Xml_30(nPt_m_bizonylat_fej_id)
        ' An empty path means building the XML failed; the method returns False without raising an
        ' error of its own.
        If cSzamlaXmlNeve = "" Then
            pt.MainStatusz("")
            Return False
        End If

        nHiba = 40
        'És annak alapján az invoiceData.xsd érvényét

        Dim cXsd As String
        ' The schema copy is named per header id and placed beside the XML, e.g. id 15 gives
        ' invoiceData_15.xsd in the XML's folder.
        cXsd = IO.Path.GetDirectoryName(cSzamlaXmlNeve) & "\invoiceData_" & nPt_m_bizonylat_fej_id & ".xsd"

        ' The True argument overwrites a copy left by an earlier attempt for the same id.
        IO.File.Copy(Me.cXSDFilePath, cXsd, True)

        nHiba = 50
        'xsd ellenőrzés
        Dim cHibas As String = ""
        If Not SzamlaXmlValidacio(cSzamlaXmlNeve, cHibas) Then
            nHiba = 51
            pt.MainStatusz("")
            ' Error 2 carries the validation text, the file name and the whole XML content so the
            ' failing data can be inspected.
            Err.Raise(2, , "Számla alapján létrehozott XML file érvénytelen adatot tartalmaz, hiba a következő:" & vbCrLf & vbCrLf & cHibas & vbCrLf & vbCrLf & "XML fájl neve: " & cSzamlaXmlNeve & vbCrLf & vbCrLf & "Tartalma:" & vbCrLf & IO.File.ReadAllText(cSzamlaXmlNeve))
        Else
            nHiba = 52
        End If

        nHiba = 53
        ' VB lambdas cannot capture a ByRef parameter, so the id goes through this local and is
        ' copied back after the task finishes.
        Dim cLocalNavTranzaktionId As String = cNavTranzaktionId

        Dim oCancelationTokenSource As New Threading.CancellationTokenSource
        Dim oTaskToCheckNavStatus As Task(Of QueryTaxPayerResult)

        ' Kuldes_do runs on a pool thread and never checks this token. Cancel only stops a task
        ' that has not started, so after a timeout a running send can still finish and write the
        ' transaction id to the database; Kuldes waits for it to end before returning False.
        oTaskToCheckNavStatus = Task(Of QueryTaxPayerResult).Factory.StartNew(
        Function()
            ' The Boolean from Kuldes_do is wrapped because the task is typed as
            ' QueryTaxPayerResult.
            Dim oResult As New QueryTaxPayerResult
            oResult.Result = Me.Kuldes_do(nPt_m_bizonylat_fej_id, cLocalNavTranzaktionId, lNavHibaEsetenAutoCloseHibauzenetre)
            Return oResult
        End Function, oCancelationTokenSource.Token)

        ' The wait is bounded by nNavTimeOutInSec, e.g. 30 gives up after 30 seconds while the
        ' send may still be running.
        If Not oTaskToCheckNavStatus.Wait(TimeSpan.FromSeconds(nNavTimeOutInSec)) Then
            oCancelationTokenSource.Cancel()
            pt.MainStatusz("")
            If Not lNavHibaEsetenAutoCloseHibauzenetre Then
                Dim cHibauzenet As String
                cHibauzenet = "A NAV rendszere nem válaszolt a megadott " & nNavTimeOutInSec & " másodpercen belül, ezért az adatszolgáltatás eredményessége ismeretlen."
                cHibauzenet &= vbCrLf
                cHibauzenet &= cNavKikapcsolasUtmutato
                ' The timeout message is skipped when the caller asked for errors to close
                ' automatically.
                pt.HibaUz(cHibauzenet, Err.GetException)
            End If
            Task.WaitAny(oTaskToCheckNavStatus)
            Return False
        End If

        ' Only a send that finished within the time limit reaches here, so the transaction id is
        ' copied back to the caller only on this path.
        Kuldes = oTaskToCheckNavStatus.Result.Result
        cNavTranzaktionId = cLocalNavTranzaktionId

    End Function

    Public Function Kuldes_do(ByVal nPt_m_bizonylat_fej_id As Integer, Optional ByRef cNavTranzaktionId As String = "", Optional ByVal lNavHibaEsetenAutoCloseHibauzenetre As Boolean = False) As Boolean
        Dim nHiba As Integer = 0
        nHiba = 60

        ' In development and demo mode together, the shared tax number used for requests is
        ' replaced with a fixed value.
        If Fejlesztes() And lDemo Then
            OnlineSzamla.Utils.taxNumber = "12345678"
        End If

        Dim cErrorMessage As String = ""
        ' On failure tokenExchange returns Nothing and puts NAV's message, or the raw error text,
        ' in cErrorMessage.
        Dim cToken As String = Me.tokenExchange(cErrorMessage)
        nHiba = 70

        If String.IsNullOrEmpty(cToken) Then
            pt.MainStatusz("")
            'Ez lett beállítva helyesen, és így az értékének 1-nek kell lennie
            'Ilyenkor pont nem lehet számlákat beküldeni, de ha így van beállítva, akkor rendben van, hogy most nem rögzült.
            If pt.BVal(pt.RegRead_AB("OnlineNav2018_HibaEsetenIsMukodjon", "0", True)) Then
                Return True
            End If

            ' Error 21 includes the message returned by the token exchange.
            Err.Raise(21, , "A NAV Online Számla renszere nem működik. TokenExchange üres tokent adott vissza." & vbCrLf & cErrorMessage)
            Return False
        End If

        nHiba = 80
        Dim oSzlaManageInvoice As New OnlineSzamla.SzlaManageInvoiceRequest
        ' oSoftwareType is set only in SoftwareType_Ini; if that has not run, the request carries
        ' no software block.
        DirectCast(oSzlaManageInvoice, BasicOnlineInvoiceRequestType).software = oSoftwareType

        nHiba = 90
        'Meg kell határoznunk az SzamlaOperationTypeja alapján, hogy milyen fajta beküldésre van szükségünk
        Dim eOperationType As OnlineSzamla.ManageInvoiceOperationType
        ' The operation comes from the text after the last underscore of the file name, e.g.
        ' "szla_15_storno" gives STORNO. A name without an underscore is compared whole, so it
        ' normally falls to CREATE.
        Select Case UCase(Mid(IO.Path.GetFileNameWithoutExtension(cSzamlaXmlNeve), InStrRev(IO.Path.GetFileNameWithoutExtension(cSzamlaXmlNeve), "_") + 1))
            Case "STORNO"
                eOperationType = OnlineSzamla.ManageInvoiceOperationType.STORNO
            Case "MODIFY"
                eOperationType = OnlineSzamla.ManageInvoiceOperationType.MODIFY
            Case Else
                eOperationType = OnlineSzamla.ManageInvoiceOperationType.CREATE
        End Select

        'invoiceOperations-be szúrja be az elkészült xml-ből az értékeket.
        oSzlaManageInvoice.AddSzamlaXmlfromFile(cSzamlaXmlNeve, eOperationType)

        ' The token from this same call is attached to the request; each send uses a fresh
        ' exchange.
        DirectCast(oSzlaManageInvoice, ManageInvoiceRequestType).exchangeToken = cToken

        nHiba = 100
        ' The XML is generated once and that same string is sent.
        Dim genXmlMI As String = oSzlaManageInvoice.GenXML
        Dim doc As XDocument = XDocument.Parse(genXmlMI)

        oSzlaManageInvoice.Send(genXmlMI)

        nHiba = 110
        ' A non-empty response is taken as acceptance; the transaction id comes from the parsed
        ' Transaction object.
        If Not String.IsNullOrEmpty(oSzlaManageInvoice.response) Then
            Dim doc2 As XDocument = XDocument.Parse(oSzlaManageInvoice.response)

            Dim cTransaction() As CStringItem
            cTransaction = {New CStringItem(DirectCast(oSzlaManageInvoice.Transaction, TransactionResponseType).transactionId)}
            cNavTranzaktionId = DirectCast(oSzlaManageInvoice.Transaction, TransactionResponseType).transactionId

            ' The sent file is read as UTF-8 without BOM and stored base64-encoded with the base64
            ' response, so quotes in the XML do not break the SQL text.
            pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [NAV Online Számla TransactionID]='" & pt.SqlT(DirectCast(oSzlaManageInvoice.Transaction, TransactionResponseType).transactionId) & "',[NAV Online Számla beküldött XML]='" & Convert.ToBase64String(pt.String2ByteArray(IO.File.ReadAllText(cSzamlaXmlNeve, New System.Text.UTF8Encoding(False)))) & "',[NAV Online Számla XML válasz beküldésre]='" & Convert.ToBase64String(pt.String2ByteArray(doc2.ToString)) & "' WHERE [id]=" & nPt_m_bizonylat_fej_id)
            pt.MainStatusz("")
            Return True
        Else
            ' On an empty response the raw error response is shown and False is returned, leaving
            ' the reset transaction id in place.
            pt.HibaUz(oSzlaManageInvoice.errorresponse,, False, True,,"")
            pt.MainStatusz("")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Fills the software descriptor that tokenExchange and Kuldes_do attach to every request; the
    ''' main version comes from pt.Verzio3 and the operation is LOCAL_SOFTWARE.
    ''' </summary>
    Private Sub SoftwareType_Ini()
        Me.oSoftwareType = New OnlineSzamla.SoftwareType
        Me.oSoftwareType.softwareId = "SOFTWARE-ID-PLACEHOLDER"
        Me.oSoftwareType.softwareMainVersion = pt.Verzio3
        Me.oSoftwareType.softwareName = "MOST Számlázó Program Modul"
        Me.oSoftwareType.softwareOperation = OnlineSzamla.SoftwareOperationType.LOCAL_SOFTWARE
        Me.oSoftwareType.softwareDevCountryCode = "HU"
        Me.oSoftwareType.softwareDevContact = "info@vendor.example"
        Me.oSoftwareType.softwareDevName = "Minta Szoftverház"
        Me.oSoftwareType.softwareDevTaxNumber = "12345678-2-42"
    End Sub

    ''' <summary>
    ''' Returns the decoded exchange token when NAV answers. Otherwise it tries to read the
    ''' "message" element of the error XML, falls back to the raw error text if that is not valid
    ''' XML, and returns Nothing.
    ''' </summary>
    Private Function tokenExchange(Optional ByRef cErrorMessage As String = "") As String

        Dim oSzlaTokenExchange As New OnlineSzamla.SzlaTokenExchangeRequest
        DirectCast(oSzlaTokenExchange, BasicOnlineInvoiceRequestType).software = oSoftwareType

        Dim genXmlMI As String = oSzlaTokenExchange.GenXML
        Dim doc As XDocument = XDocument.Parse(genXmlMI)

        oSzlaTokenExchange.Send(genXmlMI)

        If Not String.IsNullOrEmpty(oSzlaTokenExchange.response) Then
            Dim doc2 As XDocument = XDocument.Parse(oSzlaTokenExchange.response)

            Dim cTransaction() As CStringItem
            cTransaction = {New CStringItem(oSzlaTokenExchange.decodedExchangeToken)}

            Return oSzlaTokenExchange.decodedExchangeToken
        Else
            Try
                Dim doc2 As XDocument = XDocument.Parse(oSzlaTokenExchange.errorresponse)
                cErrorMessage = pt.XmlbolEgyErtekKiolvas(oSzlaTokenExchange.errorresponse, "message")
            Catch ex As Exception
                cErrorMessage = oSzlaTokenExchange.errorresponse
            End Try
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Unlike tokenExchange, it attaches no software block, first clears cErrorMessage, and has no
    ''' fallback if the error response cannot be read as XML.
    ''' </summary>
    Private Function tokenExchange_2018(Optional ByRef cErrorMessage As String = "") As String

        Dim token As String = ""
        Dim oSzlaTokenExchange As New OnlineSzamla.SzlaTokenExchangeRequest

        Dim genXmlMI As String = oSzlaTokenExchange.GenXML

        cErrorMessage = ""

        oSzlaTokenExchange.Send(genXmlMI)

        If Not String.IsNullOrEmpty(oSzlaTokenExchange.response) Then
            Dim doc2 As XDocument = XDocument.Parse(oSzlaTokenExchange.response)
            token = oSzlaTokenExchange.decodedExchangeToken
        Else
            token = Nothing
            cErrorMessage = pt.XmlbolEgyErtekKiolvas(oSzlaTokenExchange.errorresponse, "message")
        End If

        Return token
    End Function


End Class
