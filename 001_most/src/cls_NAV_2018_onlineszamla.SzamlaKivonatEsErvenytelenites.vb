' Queries invoice digests from the NAV Online Számla service page by page, writes indented invoice
' XML and VAT-rate elements, hashes invoice files and sends technical annulments.
' queryInvoiceDigest runs queryInvoiceDigest_do once per page on a worker task with a timeout, and
' merges the invoice numbers, partner tax numbers and partner names that come back through ByRef
' arrays. SzamlaTechnikaiErvenytelenites gets an annulment code and reason from a dialog, then
' calls SzamlaTechnikaiErvenytelenites_do for each selected document. That method fetches an
' exchange token, writes the annulment XML to a temp file, sends it and updates the document row.
' Requests share oSoftwareType, and status text is set and cleared through pt.MainStatusz.
Imports OnlineSzamla
Imports System.Security.Cryptography
Imports Newtonsoft.Json.Linq
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json
Imports System.Security.Cryptography.X509Certificates

Partial Public Class cls_NAV_2018_onlineszamla

    ''' <summary>
    ''' Merges all pages into three parallel arrays, so index i of the result, aRetAdoszam and
    ''' aRetNev describe the same invoice. On a timeout it returns an empty array and leaves the
    ''' ByRef arrays as they were passed.
    ''' </summary>
    Public Function queryInvoiceDigest(ByVal dTol As Date, ByVal dIg As Date, Optional ByVal cAdoszam As String = "", Optional ByRef aRetAdoszam() As String = Nothing, Optional ByRef aRetNev() As String = Nothing, Optional ByVal nInvoiceDirectionType As OnlineSzamla.InvoiceDirectionType = Nothing) As String()

        ' VB does not allow ByRef parameters inside a lambda, so local copies are captured
        ' instead. Because they are captured, the ByRef call inside the task writes each page's
        ' arrays back into these variables.
        Dim aRetAdoszamMasolat() As String = aRetAdoszam
        Dim aRetNevMasolat() As String = aRetNev
        Dim aRet As New List(Of String)
        Dim aRetAdoszam2 As New List(Of String)
        Dim aRetNev2 As New List(Of String)

        ' Pages start at 1, and 999 is the upper bound on how many pages are requested.
        For nPage As Integer = 1 To 999
            ' Running the page request on a task lets Wait enforce nNavTimeOutInSec, so a hung
            ' request cannot block the loop forever.
            Dim tasc = Task.Run(Of String())(Function() queryInvoiceDigest_do(dTol, dIg, cAdoszam, aRetAdoszamMasolat, aRetNevMasolat, nInvoiceDirectionType, nPage))
            If Not tasc.Wait(TimeSpan.FromSeconds(nNavTimeOutInSec)) Then
                pt.HibaUz("A NAV rendszere nem válaszolt " & nNavTimeOutInSec & " másodpercen belül. Számlaadatok lekérése NAV rendszeréből időtúllépés miatt sikertelen." & vbCrLf &
                          "NAV Online Számla Rendszer üzemzavara esetén:" & vbCrLf &
                          "https://tamogatas.example/nav-online-szamla-rendszer-uzemzavara-eseten" & vbCrLf, Err.GetException())
                pt.MainStatusz("")
                Return {}
            End If
            If Not IsNothing(tasc.Result) Then
                aRet.AddRange(tasc.Result)
                aRetAdoszam2.AddRange(aRetAdoszamMasolat)
                aRetNev2.AddRange(aRetNevMasolat)
            End If
            ' Nothing means the page had no digests. Page 1 returning Nothing does not stop the
            ' loop; for example, if pages 1, 2 and 3 return 5, 5 and Nothing, the loop ends at
            ' page 3 with 10 entries.
            If IsNothing(tasc.Result) And nPage > 1 Then Exit For
        Next
        aRetAdoszam = aRetAdoszam2.ToArray()
        aRetNev = aRetNev2.ToArray()

        Return aRet.ToArray()

    End Function

    ''' <summary>
    ''' Sends one digest query for a single page and returns that page's invoice numbers. It returns
    ''' Nothing when the page has no digests or the request failed, and returns an empty array when
    ''' the request object cannot be created.
    ''' </summary>
    Public Function queryInvoiceDigest_do(ByVal dTol As Date, ByVal dIg As Date, Optional ByVal cAdoszam As String = "", Optional ByRef aRetAdoszam() As String = Nothing, Optional ByRef aRetNev() As String = Nothing, Optional ByVal nInvoiceDirectionType As OnlineSzamla.InvoiceDirectionType = Nothing, Optional ByVal nPage As Integer = 1) As String()

        pt.MainStatusz("Számla adatok keresése NAV Online Számla rendszerben...")

        Dim o As OnlineSzamla.SzlaQueryInvoiceDigestrequest
        Try
            o = New OnlineSzamla.SzlaQueryInvoiceDigestrequest()
        Catch ex As Exception
            Return {}
        End Try

        Dim aRet() As String = Nothing

        With o
            .software = oSoftwareType
            ' The page number goes through Utils.SetPropertyEx rather than a direct assignment.
            ' The invoice direction is set the same way.
            Utils.SetPropertyEx(o, "page", nPage, True)
            Utils.SetPropertyEx(o, "invoiceDirection", nInvoiceDirectionType)
            ' Dates are sent as yyyy-MM-dd, and both ends of the issue-date range are mandatory.
            .AddParam("mandatoryQueryParams.invoiceIssueDate.dateFrom", dTol.ToString("yyyy-MM-dd"))
            .AddParam("mandatoryQueryParams.invoiceIssueDate.dateTo", dIg.ToString("yyyy-MM-dd"))
            ' The tax number is passed through pt.SLeft with 8, so only its leading part is sent
            ' as the filter.
            If cAdoszam <> "" Then .AddParam("additionalQueryParams.taxNumber", pt.SLeft(cAdoszam, 8))
            .SetParams()
            Dim cRaw As String = .GenXML()
            Dim x As XDocument = XDocument.Parse(cRaw)
            ' The same XML produced by GenXML is what gets sent.
            .Send(cRaw)

            If Not String.IsNullOrEmpty(.response) Then

                Dim cKidobNameSpace As String = pt_nav.NameSpaceKidob(.response)

                Dim xResponse As XDocument = XDocument.Parse(cKidobNameSpace)

                ' The element lookups use bare names, so the text from pt_nav.NameSpaceKidob must
                ' carry these elements without a namespace. Three digests give nUbound 2; none
                ' give -1, and the loop is skipped.
                Dim nUbound As Integer = xResponse.Element("QueryInvoiceDigestResponse").Element("invoiceDigestResult").Elements("invoiceDigest").Count() - 1
                For i As Integer = 0 To nUbound
                    ' All three arrays are recreated on the first digest, which discards any
                    ' arrays the caller passed in. After that, each digest grows every array by
                    ' one slot so they stay aligned.
                    If IsNothing(aRet) Then
                        ReDim aRet(0)
                        ReDim aRetAdoszam(0)
                        ReDim aRetNev(0)
                    Else
                        ReDim Preserve aRet(UBound(aRet) + 1)
                        ReDim Preserve aRetAdoszam(UBound(aRetAdoszam) + 1)
                        ReDim Preserve aRetNev(UBound(aRetNev) + 1)
                    End If
                    ' Assigning the XElement to a String stores its text, and a missing child
                    ' element yields Nothing.
                    aRet(UBound(aRet)) = xResponse.Element("QueryInvoiceDigestResponse").Element("invoiceDigestResult").Elements("invoiceDigest").ElementAt(i).Element("invoiceNumber")
                    ' OUTBOUND takes the customer's data and INBOUND the supplier's. Any other
                    ' direction leaves the tax number and name slots as Nothing.
                    Select Case nInvoiceDirectionType
                        Case InvoiceDirectionType.OUTBOUND
                            aRetAdoszam(UBound(aRetAdoszam)) = xResponse.Element("QueryInvoiceDigestResponse").Element("invoiceDigestResult").Elements("invoiceDigest").ElementAt(i).Element("customerTaxNumber")
                            aRetNev(UBound(aRetNev)) = xResponse.Element("QueryInvoiceDigestResponse").Element("invoiceDigestResult").Elements("invoiceDigest").ElementAt(i).Element("customerName")
                        Case InvoiceDirectionType.INBOUND
                            aRetAdoszam(UBound(aRetAdoszam)) = xResponse.Element("QueryInvoiceDigestResponse").Element("invoiceDigestResult").Elements("invoiceDigest").ElementAt(i).Element("supplierTaxNumber")
                            aRetNev(UBound(aRetNev)) = xResponse.Element("QueryInvoiceDigestResponse").Element("invoiceDigestResult").Elements("invoiceDigest").ElementAt(i).Element("supplierName")
                    End Select
                Next

                ' The invoice XML overwrites szamla.xml in the temp folder on every page that has
                ' a digest result.
                If o.DigestResult IsNot Nothing Then
                    Dim swSzamlaXml As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(My.Computer.FileSystem.SpecialDirectories.Temp & "\szamla.xml", False)
                    swSzamlaXml.WriteLine(o.invoiceXML)
                    swSzamlaXml.Close()
                End If

                Dim aDigest() As OnlineSzamla.InvoiceDigestType = o.getDigestListArray()

            Else

                ' An empty response is treated as failure, and the error response is shown as
                ' formatted XML.
                Dim xHiba As XDocument = XDocument.Parse(o.errorresponse)
                pt.HibaUz("A számlák lekérése a NAV Online Számla rendszeréből nem sikerült." & vbCrLf & xHiba.ToString(), Err.GetException())

            End If

        End With

        pt.MainStatusz("")

        ' On the error path aRet is still Nothing, which the paging loop reads as the end of the
        ' data.
        Return aRet

    End Function

    ''' <summary>
    ''' Writes one line per call, indented with tabs by nesting depth. For example, "&lt;a&gt;" is
    ''' written at depth 0 and raises it to 1, "&lt;b&gt;x&lt;/b&gt;" is written with one tab and
    ''' keeps depth 1, and "&lt;/a&gt;" lowers depth to 0 before it is written. Files are
    ''' overwritten and encoded as UTF-8 without a BOM.
    ''' </summary>
    Public Class SajatXmlWriter
        Dim f As IO.StreamWriter
        Dim nSorbehuzas As Integer = 0
        Public Sub New(ByVal cXmlFajlNeve As String)
            f = My.Computer.FileSystem.OpenTextFileWriter(cXmlFajlNeve, False, New System.Text.UTF8Encoding(False))
        End Sub
        Public Sub WriteLine(ByVal cSzoveg As String)
            ' A closing tag is dedented before writing, so it lines up with its opening tag.
            If Mid(cSzoveg, 1, 2) = "</" Then nSorbehuzas -= 1
            f.WriteLine(pt.Repeat(vbTab, nSorbehuzas) & cSzoveg)
            If Mid(cSzoveg, 1, 2) = "</" Then
            Else
                ' InStr is 1-based, so a result above 1 means an element that opens and closes on
                ' the same line. That kind of line, like the <?xml declaration, leaves the depth
                ' unchanged.
                If InStr(cSzoveg, "</") > 1 Or Mid(cSzoveg, 1, 2) = "<?" Then
                    nSorbehuzas += 0
                Else
                    nSorbehuzas += 1
                End If
            End If
        End Sub
        Public Sub Close()
            f.Close()
        End Sub
    End Class

    ''' <summary>
    ''' Writes the content of a NAV 3.0 VAT-rate element, chosen by the classification type string.
    ''' An unhandled type raises an error that includes the rate id, so the faulty setting can be
    ''' traced.
    ''' </summary>
    Private Sub VatRate30Tartalma(ByVal f As SajatXmlWriter, ByVal cNAV_OSZ30_ÁFA_mentesség_oka_típus As String, ByVal cNAV_OSZ30_ÁFA_mentesség_oka_érték As String, ByVal cNAV_OSZ30_ÁFA_mentesség_oka_jelentés As String, ByVal nAfakulcs As Integer, ByVal nPt_t_afakulcs_id As Integer)

        Select Case cNAV_OSZ30_ÁFA_mentesség_oka_típus
            ' The rate is an integer percent written as a fraction, for example 27 gives 27/100 =
            ' 0.27 with 2 decimals.
            Case "vatPercentage", "vatContent", "noVatCharge"
                f.WriteLine(pt_xml.xt(cNAV_OSZ30_ÁFA_mentesség_oka_típus, pt.XmlNum(nAfakulcs / 100, 2)))
            Case "vatDomesticReverseCharge"
                f.WriteLine(pt_xml.xt(cNAV_OSZ30_ÁFA_mentesség_oka_típus, "true"))
            Case "vatExemption", "vatOutOfScope"
                f.WriteLine("<" & cNAV_OSZ30_ÁFA_mentesség_oka_típus & ">")
                f.WriteLine(pt_xml.xt("case", cNAV_OSZ30_ÁFA_mentesség_oka_érték))
                f.WriteLine(pt_xml.xt("reason", cNAV_OSZ30_ÁFA_mentesség_oka_jelentés))
                f.WriteLine("</" & cNAV_OSZ30_ÁFA_mentesség_oka_típus & ">")
            Case "marginSchemeIndicator"
                Dim cVal = ""
                ' The margin scheme code comes from the first row of the shared dtFej table, so
                ' that table must already hold the document header.
                Select Case pt.Sval(dtFej.Rows(0)("kulonb_szer_szab"))
                    Case 1
                        cVal = "TRAVEL_AGENCY"
                    Case 2
                        cVal = "SECOND_HAND"
                    Case 3
                        cVal = "ARTWORK"
                    Case 4
                        cVal = "ANTIQUES"
                    ' Codes other than 1 to 4 stop the XML generation instead of writing an empty
                    ' indicator.
                    Case Else
                        Err.Raise(1, ,
                                       "A NAV záradékon nem került megadásra a 'Különbözet szerinti szabályozás' értéke.")
                End Select
                f.WriteLine(pt_xml.xt("marginSchemeIndicator", cVal))
            ' A VAT amount mismatch still writes the rate as a vatPercentage element.
            Case "vatAmountMismatch"
                f.WriteLine(pt_xml.xt("vatPercentage", pt.XmlNum(nAfakulcs / 100, 2)))
            Case Else
                Err.Raise(1, , "NAV 3.0 ÁFA besorolása ismeretlen esetet tartalmaz (else): '" & cNAV_OSZ30_ÁFA_mentesség_oka_típus & "'" & vbCrLf &
                            "pt_t_afakulcs_id=" & nPt_t_afakulcs_id)
        End Select

    End Sub

#Region "Technikai érvénytelenítés"

    Public Class QueryTaxPayerResult
        Public Property Result As Boolean
        Public Property Message As String
        Public Property ErrorOccurred As Boolean
        Public Property LastModificationDate As Date
        Public Property TaxPayerData As taxPayerDatas
    End Class

    ''' <summary>
    ''' Hashes the whole file with SHA-512 and returns 128 uppercase hex characters. It also writes
    ''' them next to the input with a .hash extension, so invoice.xml gives invoice.hash,
    ''' overwriting any existing file.
    ''' </summary>
    Public Function electronicInvoiceHash_Letrehoz(ByVal cFileNeve As String) As String

        Dim cRet As String = ""
        Dim data As Byte()
        data = IO.File.ReadAllBytes(cFileNeve)

        Using sha As SHA512 = System.Security.Cryptography.SHA512.Create()
            Dim hashValue As Byte() = sha.ComputeHash(data)

            ' A hash string-gé alakítása hexadecimális karakterekké.
            Dim sb As New System.Text.StringBuilder()
            For Each b As Byte In hashValue
                ' X2 gives two uppercase digits per byte, keeping leading zeros, so byte 10
                ' becomes "0A".
                sb.Append(b.ToString("X2")) ' Nagybetűs hexadecimális formátum
            Next

            cRet = sb.ToString()
        End Using

        ' Kimeneti fájlnév létrehozása
        Dim outputFilePath As String = IO.Path.ChangeExtension(cFileNeve, ".hash")

        ' Kiírás fájlba
        System.IO.File.WriteAllText(outputFilePath, cRet)

        Return cRet

    End Function
    ''' <summary>
    ''' NAV Technikai érvénytelenítés:
    ''' A megadott számlát érvényteleníti a NAV felé, de ezzel egyidejűleg NEM hoz létre új számlát, NINCS automatikus 
    ''' újraszámlázás sem. (ez teljesen eltér a törlés-ering-áthelyezés-onlineupdate-stornó logikától.)
    ''' 
    ''' A technikai érvénytelenítést valódi számlára is lehet végezni, de tipikusan csak az olyan számlára célszerű 
    ''' kiállítani, amelyelynek nincs esélye arra, hogy elfogadásra kerüljön a NAV részéről.
    ''' 
    ''' A technikai érvénytelenítést nem elég beküldeni a NAV-nak: ez a művelet a NAV OSA rendszerében is jóvá kell
    ''' hagyni.
    ''' </summary>
    Public Function SzamlaTechnikaiErvenytelenites(ByVal aPt_m_bizonylat_fej_id As Integer()) As Boolean

        ' Counts how many annulments were sent successfully; the count appears in the final
        ' message. The function returns True whenever the dialog was confirmed, even if some
        ' documents failed, and False only when the dialog is cancelled.
        Dim nSikeres As Integer = 0
        Dim f As New frm_M_BizonylatMuveletek_NavTechnikaiErvenytelenites
        With f
            .Text = "NAV technikai érvénytelenítés"
            .txt_KijeloltBizonylatokSzama.Text = UBound(aPt_m_bizonylat_fej_id) + 1
            If pt.ShowForm(f, New ToolTip(), pt.frm_Main_ref, Nothing, True, False) = Windows.Forms.DialogResult.OK Then
                pt.Dolgozom(pt.frm_Main_ref, True)
                pt.frm_Main_ref.ProgressBarStart(UBound(aPt_m_bizonylat_fej_id) + 1, .Text, True)
                For i As Integer = 0 To UBound(aPt_m_bizonylat_fej_id)
                    pt.frm_Main_ref.ProgressBarLepj()
                    ' The same code and reason from the dialog apply to every selected document.
                    If SzamlaTechnikaiErvenytelenites_do(aPt_m_bizonylat_fej_id(i), CType(.cmb_AnnulmentCode.SelectedValue, AnnulmentCodeType), .txt_Reszletes.Text) Then
                        nSikeres += 1
                    Else
                        'az SzamlaTechnikaiErvenytelenites_do eljárásban a HibaUzenet már megtörtént, ezért: 
                        Exit For
                    End If
                    ' Stops after the current document once the progress bar's cancel button is
                    ' disabled.
                    If Not pt.frm_Main_ref.cmd_ProgressBarMegsem.Enabled Then
                        Exit For
                    End If
                Next
                pt.frm_Main_ref.ProgressBarStop("")
                pt.Dolgozom(pt.frm_Main_ref, False)

                If pt_MsgBox.MsgBox("A technikai érvénytelenítés " & nSikeres & " adatszolgáltatás esetében sikeresen beküldésre került a NAV részére." & vbCrLf &
                         vbCrLf &
                         "A folyamat befejezéséhez az érvénytelenítéseket az Online Számla rendszerében is jóvá kell hagyni a 'Nyilatkozatok / Adatszolgáltatás érvénytelenítése' menüpont alatt." & vbCrLf &
                         vbCrLf &
                         "NAV jóváhagyási felület nyitása?", vbQuestion + vbYesNo, "NAV technikai érvénytelenítés") = MsgBoxResult.Yes Then
                    Process.Start("https://onlineszamla.nav.gov.hu/nyilatkozatok/adatszolgaltatas_ervenytelenites")
                End If
                Return True
            Else
                Return False
            End If
        End With

    End Function

    ''' <summary>
    ''' Sends a technical annulment for one document and returns True on success. Failures inside
    ''' the Try are reported here and return False. A document id that is not found raises before
    ''' the Try, so that error reaches the caller.
    ''' </summary>
    Private Function SzamlaTechnikaiErvenytelenites_do(ByVal nPt_m_bizonylat_fej_id As Integer, ByVal nAnnulmentCode As OnlineSzamla.AnnulmentCodeType, ByVal cAnnulmentReason As String) As Boolean

        ' nHiba marks the last step reached and is shown in the error message: 60 is token
        ' exchange, 80 request setup, 90 XML building, 100 GenXML and 110 sending.
        Dim nHiba As Integer = 60
        Dim cTransactionID As String = ""
        Dim cSorszám As String = ""
        Dim cFileir As String = ""

        Dim dt = pt.SQL.Sql2DataTable("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
        If dt.Rows.Count = 0 Then Err.Raise(22, , "A bizonylat nem található.")
        cSorszám = Convert.ToString(dt.Rows(0)("Bizonylat sorszám"))

        pt.MainStatusz("NAV technikai érvénytelenítés folyamatban: " & cSorszám)

        Try

            ' Only in development with demo mode on is the tax number replaced by the test one.
            If pt.Fejlesztes And lDemo Then
                OnlineSzamla.Utils.taxNumber = "12345678" 'Ez a lekérdezés kizárólag NAV tesztadatbázisban működik
            End If

            Dim cBigExpMessage As String = ""
            Dim cExchangeTokenString As String = tokenExchange(cBigExpMessage)
            ' An empty token is turned into an error, so it is reported by the Catch with code 60.
            If String.IsNullOrEmpty(cExchangeTokenString) Then Err.Raise(21, , "A NAV Online Számla rendszerétől nem érkezett token." & vbCrLf & cBigExpMessage)

            nHiba = 80

            Dim manageAnnulmentRequest As New SzlaManageAnnulmentRequest()
            manageAnnulmentRequest.software = oSoftwareType
            manageAnnulmentRequest.exchangeToken = cExchangeTokenString

            nHiba = 90

            ' The reference and reason are escaped because they are inserted into raw XML text.
            ' The timestamp is UTC, with T and Z written literally.
            Dim xmlString As String = "<?xml version=""1.0"" encoding=""UTF-8""?>" &
                                  "<InvoiceAnnulment xmlns=""http://schemas.nav.gov.hu/OSA/3.0/annul"">" &
                                  $"<annulmentReference>{Security.SecurityElement.Escape(cSorszám)}</annulmentReference>" &
                                  $"<annulmentTimestamp>{DateTime.UtcNow.ToString("yyyy-MM-ddTHH:mm:ssZ")}</annulmentTimestamp>" &
                                  $"<annulmentCode>{nAnnulmentCode.ToString()}</annulmentCode>" &
                                  $"<annulmentReason>{Security.SecurityElement.Escape(cAnnulmentReason)}</annulmentReason>" &
                                  "</InvoiceAnnulment>"
            ' A random file name keeps concurrent or repeated runs from overwriting each other's
            ' annulment file.
            cFileir = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".xml")
            IO.File.WriteAllText(cFileir, xmlString, New Text.UTF8Encoding(False))

            manageAnnulmentRequest.AddSzamlaXmlfromFile(cFileir)


            nHiba = 100
            Dim responseData As String = manageAnnulmentRequest.GenXML()

            nHiba = 110
            manageAnnulmentRequest.Send(responseData)

            ' An empty response means the send failed, and the Finally block still deletes the
            ' temp file.
            If String.IsNullOrEmpty(manageAnnulmentRequest.response) Then
                pt.HibaUz(manageAnnulmentRequest.errorresponse)
                pt.MainStatusz("")
                Return False
            End If

            Dim responseXml As XDocument = XDocument.Parse(manageAnnulmentRequest.response)

            ' The transaction id is read before the row update that follows, which resets the NAV
            ' reply and sent-XML columns for this document.
            cTransactionID = manageAnnulmentRequest.Transaction.transactionId

            'A státusz lekérdezése itt felesleges lenne, mivel ezt a törlés funkció váltja.

            pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [NAV Online Számla TransactionID]='...',[NAV Online Számla XML válasz beküldésre]='',[NAV Online Számla invoiceStatus]='...', [NAV Online Számla beküldött XML]='' WHERE [id]=" & nPt_m_bizonylat_fej_id)

            If IO.File.Exists(cFileir) Then pt.FileDelete(cFileir) 'Az eredeti fájlt letöröljük, hogy ne keletkezzen felesleges email küldési kísérlet.

            pt.MainStatusz("")
            Return True


        Catch ex As Exception

            pt.MainStatusz("")
            ' The message includes the step code and document identifiers, because the batch loop
            ' stops at the first failure.
            pt.HibaUz("NAV technikai érvénytelenítés közben hiba történt." & vbCrLf &
                      "Bizonylat ID=" & nPt_m_bizonylat_fej_id & vbCrLf &
                      "Bizonylat sorszám=" & cSorszám & vbCrLf &
                      vbCrLf &
                      "Hibakövetés kód: " & nHiba & ".", ex)
            Return False

        Finally
            ' Runs on every exit path, so the temp annulment file is removed even after an error
            ' or an early return.
            If cFileir <> "" AndAlso IO.File.Exists(cFileir) Then pt.FileDelete(cFileir)
        End Try

    End Function

#End Region

End Class
