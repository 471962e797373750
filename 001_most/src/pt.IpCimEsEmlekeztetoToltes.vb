' Database and network helpers share one module: a name-to-id lookup that can insert missing
' names, warehouse stock and document-number queries, VAT arithmetic, local and public IP
' detection, and routines that fill the reminder table. Reads go through pt.SQL.Sql2DataTable and
' writes through Sql2Execute, with text values passed through SqlT before being placed into the
' SQL string. Both reminder fillers follow the same order of steps. They first purge reminders
' older than three months, then select source rows created within the hour before the reference
' time. Last, they insert one reminder per row unless a reminder already carries that row's
' reference value.
Imports System.Net
Imports System.Net.Http
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Management
Imports System.Net.NetworkInformation
Imports Microsoft.Office.Interop
Imports System.IO
Imports Microsoft.Office.Interop.Word
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports Newtonsoft
Imports DocumentFormat.OpenXml
Imports System.Net.Sockets
Imports System.Text.Encoding
Imports System.Web

Partial Module pt


    ''' <summary>
    ''' Returns the id of the first row whose name column equals cMegnevezes, or 0 when no row
    ''' matches. The error-message flag takes precedence over the create flag: when both are set,
    ''' nothing is inserted. When a row is inserted, the result is whatever i holds after the
    ''' Sql2Execute call that receives it.
    ''' </summary>
    Public Function Megnevezes2Id(ByVal cMegnevezes As String, cTablaNeve As String, ByVal cMegnevezesMezoneve As String, Optional cIdMezoNeve As String = "id", Optional lHaNemLetezikHozzaLetre As Boolean = False, Optional lHibauzenetHaNemtalalja As Boolean = False) As Integer
        Dim i As Integer
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [" & cIdMezoNeve & "] FROM " & cTablaNeve & " WHERE [" & cMegnevezesMezoneve & "]='" & SqlT(cMegnevezes, -1, -1) & "' LIMIT 1", False, Nothing)

        If dt.Rows.Count = 1 Then
            ' The id value is trimmed as text by Strim before CInt converts it, so a non-numeric
            ' id column throws here.
            i = CInt(Strim(dt.Rows(0).Item(cIdMezoNeve), "", False))
        Else
            If lHibauzenetHaNemtalalja Then
                HibaUz("A(z) " & cTablaNeve & " táblában nem találta a(z) " & cMegnevezes & " értéket", Nothing, True, True, False, "")
                Return 0
            Else
                If lHaNemLetezikHozzaLetre Then
                    pt.SQL.Sql2Execute("INSERT INTO " & cTablaNeve & " SET [" & cMegnevezesMezoneve & "]='" & SqlT(cMegnevezes, -1, -1) & "'", False, i, True, 60, -1, "", "id")
                Else
                    i = 0
                End If
            End If
        End If
        Megnevezes2Id = i
    End Function


    ''' <summary>
    ''' Returns 0 when the stock view has no row for this warehouse and item. With
    ''' lCsakSzabadMennyiseg and a customer id, that customer's reservations are added back to the
    ''' free quantity. For example, 10 free plus 3 reserved for the customer gives 13.
    ''' </summary>
    Public Function KeszletenMennyiVanBelole(nPt_t_raktarak_id As Integer, nPt_t_tetel_id As Integer, Optional lCsakSzabadMennyiseg As Boolean = False, Optional nPt_t_ugyfel_id As Integer = 0) As Double
        Dim nMennyiSeg As Double = 0
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Mennyiség],[Szabad mennyiség] FROM pt_v_raktar_keszlet WHERE pt_t_raktarak_id=" & nPt_t_raktarak_id & " AND [pt_t_tetel_id]=" & nPt_t_tetel_id & " LIMIT 1", False, Nothing)
        If dt.Rows.Count = 1 Then
            If lCsakSzabadMennyiseg Then
                nMennyiSeg = Sval(dt.Rows(0).Item("Szabad mennyiség"))
                If nPt_t_ugyfel_id > 0 Then
                    Dim dt2 As DataTable = SQL.Sql2DataTable("SELECT SUM([Lefoglalt mennyiség]) AS [Lefoglalt mennyiség] FROM pt_gy_keszlet_foglalas WHERE [pt_t_tetel_id]=" & nPt_t_tetel_id & " AND [pt_t_ugyfel_id]=" & nPt_t_ugyfel_id & " AND [pt_t_raktarak_id]=" & nPt_t_raktarak_id, False, Nothing)
                    nMennyiSeg += Sval(dt2.Rows(0).Item("Lefoglalt mennyiség"))
                End If
            Else
                nMennyiSeg = dt.Rows(0).Item("Mennyiség")
            End If
        End If
        dt.Dispose()
        Return nMennyiSeg

    End Function

    ''' <summary>
    ''' Defaults to True, so a warehouse id with no row permits negative stock.
    ''' </summary>
    Public Function KeszletNegativMegengedett(nPt_t_raktarak_id As Integer) As Boolean
        Dim lNegativKeszletMegengedett As Boolean = True
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Negatív készlet megengedett] FROM pt_t_raktarak WHERE [id]=" & nPt_t_raktarak_id & " LIMIT 1", False, Nothing)
        If dt.Rows.Count = 1 Then
            lNegativKeszletMegengedett = dt.Rows(0).Item("Negatív készlet megengedett")
        End If
        Return lNegativKeszletMegengedett
    End Function

    ''' <summary>
    ''' The next number is the warehouse's configured first number plus the count of its
    ''' non-temporary movement headers. For example, a first number of 1000 and 25 headers give
    ''' 1025. That is padded to seven digits, giving "0001025", and optionally prefixed with the
    ''' year of dKelt and a slash. The warehouse row must exist, or Rows(0) throws.
    ''' </summary>
    Public Sub RaktarKovetkezoBizonylatSorszama(nPt_t_raktarak_id As Integer, dKelt As Date, ByRef nSorszam As Integer, ByRef cSorszam As String)
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE [id]=" & nPt_t_raktarak_id & " LIMIT 1", False, Nothing)
        Dim dt2 As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_raktar_mozgas_fej WHERE [Alap pt_t_raktarak_id]=" & nPt_t_raktarak_id & " AND [tmp]=FALSE", False, Nothing)
        nSorszam = dt.Rows(0).Item("Első raktárbizonylat sorszáma") + Sval(dt2.Rows(0).Item(0))
        ' Prepending eight zeros and keeping the rightmost seven pads short numbers. A number
        ' longer than seven digits loses its leading digits.
        cSorszam = SRight("00000000" & nSorszam, 7)
        If dt.Rows(0).Item("Sorszám előtt az év") Then cSorszam = Year(dKelt) & "/" & cSorszam
        dt2.Dispose()
        dt.Dispose()
    End Sub

    ''' <summary>
    ''' Gross = net × (1 + rate/100). For example, 100 at 27 gives 127.
    ''' </summary>
    Public Function Brutto(nNetto As Double, nAfakulcs As Double) As Double
        Brutto = nNetto * (1 + nAfakulcs / 100)
    End Function

    ''' <summary>
    ''' VAT alone on a net amount. For example, 100 at 27 gives 27.
    ''' </summary>
    Public Function Afa(nNetto As Double, nAfakulcs As Double) As Double
        Afa = nNetto * (nAfakulcs / 100)
    End Function

    ''' <summary>
    ''' Inverse of Brutto. For example, 127 at 27 gives 127 / 127 × 100 = 100.
    ''' </summary>
    Public Function Netto(nBrutto As Double, nAfaKulcs As Double) As Double
        Netto = nBrutto / (100 + nAfaKulcs) * 100
    End Function

    Public Function IsIpAddress(cIpAddress As String) As Boolean
        If Replace(cIpAddress, ".", "").Length + 3 <> cIpAddress.Length Then Return False
        If Not EzSzam(Replace(cIpAddress, ".", ""), "12") Then Return False
        Return True
    End Function


    Public Function GetIp(cHostName As String) As String
        On Error GoTo ErrorExit

        GetIp = ""
        If UA(cHostName, -1) = "LOCALHOST" Then GetIp = "127.0.0.1" : Exit Function
        ' Host addresses are resolved from the COMPUTERNAME environment variable. The gateway
        ' search below resolves Dns.GetHostName separately.
        Dim hostadd As System.Net.IPAddress() = Dns.GetHostEntry(Environ("COMPUTERNAME")).AddressList
        Dim strHostName As String
        Dim strIPAddress As String
        Dim i As Integer
        Dim gateway As String, result() As String
        gateway = ""
        strHostName = System.Net.Dns.GetHostName()
        ' Each IPv4 address of the host is matched against every interface's unicast addresses, to
        ' find the interface it belongs to and read that interface's gateway.
        For Each ipheal As System.Net.IPAddress In System.Net.Dns.GetHostEntry(strHostName).AddressList
            If ipheal.AddressFamily = AddressFamily.InterNetwork Then
                strIPAddress = ipheal.ToString()
                For Each netInterface As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                    For Each ip As UnicastIPAddressInformation In netInterface.GetIPProperties().UnicastAddresses
                        If ip.Address.AddressFamily = AddressFamily.InterNetwork Then
                            If ipheal.Equals(ip.Address) Then
                                Dim properties As IPInterfaceProperties = netInterface.GetIPProperties()
                                ' When an interface has several IPv4 gateways, the last one
                                ' listed wins.
                                For Each address As GatewayIPAddressInformation In properties.GatewayAddresses
                                    If address.Address.AddressFamily = AddressFamily.InterNetwork Then gateway = address.Address.ToString
                                Next
                                If properties.DnsAddresses.Count > 0 Then
                                End If
                                If properties.DnsAddresses.Count > 1 Then
                                End If
                            End If
                        End If
                    Next
                Next
            End If
        Next
        ' With no gateway found, Split of "" yields a single element. UBound is then 0, which
        ' makes the match condition below accept any four-part address.
        result = Split(gateway, ".")
        For i = 0 To UBound(hostadd)
            Dim ArrayReszei() As String
            ArrayReszei = Split(hostadd(i).ToString, ".")
            If UBound(ArrayReszei) = 3 Then
                ' Picks the first host address that shares its first three octets with the
                ' gateway, or the first IPv4 host address when there is no IPv4 gateway. If
                ' none matches, the function returns "".
                If UBound(result) < 3 OrElse (result(0) = ArrayReszei(0) And result(1) = ArrayReszei(1) And result(2) = ArrayReszei(2)) Then
                    GetIp = hostadd(i).ToString

                    Exit For
                End If
            End If
        Next
        Exit Function
ErrorExit:
        Return "127.0.0.1"
    End Function

    ''' <summary>
    ''' Cache for GetPublicIP, kept for the life of the module.
    ''' </summary>
    Dim cPublicIP As String
    Public Function GetPublicIP() As String


        If cPublicIP <> "0.0.0.0" Then

            Return cPublicIP

        Else

            Try
                Dim cUrlToGetPublicIPFrom = "https://www.ipservice.example/remote_addr.php"
                Dim sendCommand As Object

                ' A late-bound WinHTTP COM request object is used, so its members are resolved at
                ' run time.
                sendCommand = CreateObject("WinHttp.WinHttpRequest.5.1")
                sendCommand.Open("GET", cUrlToGetPublicIPFrom)

                sendCommand.Send
                ' Only a 200 response updates the cache. Other statuses and exceptions leave the
                ' previous value, which is what gets returned.
                If sendCommand.Status = 200 Then
                    cPublicIP = sendCommand.ResponseText

                End If
                sendCommand = Nothing

            Catch ex As Exception

            End Try

            Return cPublicIP
        End If

    End Function

    Public Function MostEmlekeztetotelepitveVan() As Boolean
        Return File.Exists(pt.Most_EmlekeztetoExe)
    End Function

    ''' <summary>
    ''' Creates payment-due reminders for recently issued invoices that are still unpaid. Nothing
    ''' runs unless the reminder executable exists or the development flag is set.
    ''' </summary>
    Public Sub EmlekeztetoToltese_Szamlak(Optional dNow As Date = Nothing)
        On Error GoTo ErrorExit

        If Not pt.MostEmlekeztetotelepitveVan And Not pt.Fejlesztes Then Exit Sub

        ' An omitted Date arrives as the default value, whose year is 1, so it is replaced with
        ' the value from Snow.
        If IsNothing(dNow) Or dNow.Year = 1 Then dNow = Snow(False, False)

        ' The purge cutoff is based on Now, not dNow, so passing an earlier dNow does not change
        ' which old reminders are deleted.
        pt.SQL.Sql2Execute("DELETE FROM pt_emlekezteto WHERE [Figyelmeztetés időpontja]<='" & SQL.SqlDatum(Now.AddMonths(-3), False, True) & "' ", False, -1, True, 60, -1, "", "id")
        ' Picks invoices dated no earlier than one hour before dNow that are not voided and whose
        ' paid amount is below the gross value. DISTINCT collapses rows that are identical in all
        ' selected columns.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT DISTINCT [Bizonylat sorszám],[pt_t_felhasznalo_id],[Fizetési határidő],[Ügyfél neve],[Pénznem],[Bizonylat bruttó érték] FROM pt_v_m_bizonylat_fej WHERE [Kelt]>='" & SQL.SqlDatum(dNow.AddHours(-1), False, False) & "' AND [Érvénytelen]=FALSE AND [Kifizetett összeg]<[Bizonylat bruttó érték]", False, Nothing)

        Dim nSor As Integer
        For nSor = 0 To dt.Rows.Count - 1
            ' The invoice number in the reference column is the duplicate guard, so rerunning the
            ' routine does not add a second reminder for the same invoice.
            Dim dt2 As DataTable = SQL.Sql2DataTable("SELECT id FROM pt_emlekezteto WHERE [Egyéb hivatkozási szám]='" & pt.SqlT(dt.Rows(nSor).Item("Bizonylat sorszám"), -1, -1) & "' LIMIT 1", False, Nothing)
            If dt2.Rows.Count = 0 Then
                ' The reminder fires at the payment due date. Its text combines the due date, the
                ' formatted gross amount, the currency and the customer name, and it is addressed
                ' to the invoice's user.
                SQL.Sql2Execute("INSERT INTO pt_emlekezteto SET [pt_most_modulok_ID]=10,[Címzett pt_t_felhasznalo_id]=" & Sval(dt.Rows(nSor).Item("pt_t_felhasznalo_id")) & ",[Figyelmeztetés időpontja]='" & SQL.SqlDatum(dt.Rows(nSor).Item("Fizetési határidő"), False, False) & "',[Figyelmeztetés szövege]='" & pt.SqlT("Számla fizetési határideje lejár: " & Format(dt.Rows(nSor).Item("Fizetési határidő"), cDatumFormat) & ", " & Strim(Format(dt.Rows(nSor).Item("Bizonylat bruttó érték"), "### ### ### ##0.00"), "", False) & " " & dt.Rows(nSor).Item("Pénznem") & ", " & Strim(dt.Rows(nSor).Item("Ügyfél neve"), "", False), -1, -1) & ".',[Egyéb hivatkozási szám]='" & pt.SqlT(dt.Rows(nSor).Item("Bizonylat sorszám"), -1, -1) & "'", True, -1, False, 60, -1, "", "id")
            End If
        Next

        Exit Sub
' Any error ends the routine silently, and the remaining invoice rows are skipped.
ErrorExit:
    End Sub


    ''' <summary>
    ''' Creates deadline reminders for recently registered documents. It uses the same guard and
    ''' purge as the invoice version but has no error handler, so exceptions reach the caller.
    ''' </summary>
    Public Sub EmlekeztetoToltese_Dokumentumok(Optional dNow As Date = Nothing)

        If Not pt.MostEmlekeztetotelepitveVan And Not pt.Fejlesztes Then Exit Sub

        If IsNothing(dNow) Or dNow.Year = 1 Then dNow = Snow(False, False)

        pt.SQL.Sql2Execute("DELETE FROM pt_emlekezteto WHERE [Figyelmeztetés időpontja]<='" & SQL.SqlDatum(Now.AddMonths(-3), False, True) & "' ", False, -1, True, 60, -1, "", "id")

        ' Selects documents registered within the hour before dNow that are not marked as
        ' mis-registered, have a deadline, and have no user recorded as having handled them.
        Dim cSelect As String = "SELECT DISTINCT [Sorszám],[Címzett pt_t_felhasznalo_id],[Elintézés határideje],[Tárgy],[Szöveges feljegyzés],[id] FROM pt_doku_iktatas WHERE [Iktatás dátuma]>='" & SQL.SqlDatum(dNow.AddHours(-1), False, False) & "' AND [Téves iktatás]=FALSE AND [Határidős]=TRUE AND [Elintézte pt_t_felhasznalo_id]=0"
        Dim dt As DataTable = SQL.Sql2DataTable(cSelect, False, Nothing)
        Dim nSor As Integer
        For nSor = 0 To dt.Rows.Count - 1
            ' Here the reference value is the register row's id, not its serial number.
            Dim dt2 As DataTable = SQL.Sql2DataTable("SELECT id FROM pt_emlekezteto WHERE [Egyéb hivatkozási szám]='" & pt.SqlT(dt.Rows(nSor).Item("id"), -1, -1) & "' LIMIT 1", False, Nothing)
            If dt2.Rows.Count = 0 Then
                ' The reminder fires at the handling deadline and goes to the recipient user. It
                ' is tagged with the document-management module id, and its text holds the
                ' deadline, the subject and the serial number.
                SQL.Sql2Execute("INSERT INTO pt_emlekezteto SET [pt_most_modulok_ID]=" & nModul_DokumentumKezelo & ",[Címzett pt_t_felhasznalo_id]=" & Sval(dt.Rows(nSor).Item("Címzett pt_t_felhasznalo_id")) & ",[Figyelmeztetés időpontja]='" & SQL.SqlDatum(dt.Rows(nSor).Item("Elintézés határideje"), False, False) & "',[Figyelmeztetés szövege]='" & pt.SqlT("Elintézési határidő lejár: " & Format(dt.Rows(nSor).Item("Elintézés határideje"), cDatumFormat) & ", " & dt.Rows(nSor).Item("Tárgy") & ", sorszám: " & Strim(dt.Rows(nSor).Item("Sorszám"), "", False), -1, -1) & ".',[Egyéb hivatkozási szám]='" & pt.SqlT(dt.Rows(nSor).Item("id"), -1, -1) & "'", False, -1, True, 60, -1, "", "id")
            End If
        Next

    End Sub




End Module
