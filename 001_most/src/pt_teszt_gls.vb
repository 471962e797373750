' Sends one test parcel with fixed sender and recipient data to the GLS PrintLabels test endpoint
' and writes the returned label to a PDF. TesztGlsCsomagFeladas builds the request JSON, with the
' password sent as SHA-512 digest bytes from PasswordJArray and the pickup date in the /Date(ms)/
' form from GLSDate. It posts the request synchronously and saves request and response under
' C:\temp. The response is checked in order: unauthorized status, other HTTP failure, the GLS
' error list, then the label data, and each failure shows a message and stops.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.IO
Imports System.Net.Http
Imports System.Text
Imports System.Security.Cryptography

Module pt_teszt_gls

    Public Sub TesztGlsCsomagFeladas()
        Dim sGLSUser As String = "<GLS_FELHASZNALONEV>"
        Dim sGLSPassw As String = "<GLS_JELSZO>"
        Dim nGLSClientNumber As Integer = 100000004
        Dim sGlsApiAlap As String = "https://api.test.mygls.hu/ParcelService.svc/json/PrintLabels"

        ' --- Request JSON összeállítása ---

        Dim oParcelList As New JArray

        oParcelList.Add(New JObject From {
            {"ClientNumber", nGLSClientNumber},
            {"ClientReference", "TESZT-" & Date.Now.ToString("yyyyMMddHHmmss")},
            {"Count", 1},
            {"CODAmount", 0},
            {"CODCurrency", "HUF"},
            {"Content", "Teszt csomag"},
            {"PickupDate", GLSDate(Date.Today)},
            {"PickupAddress", New JObject From {
                {"Name", "ZaldaVik"},
                {"Street", "Teszt utca"},
                {"HouseNumber", "1"},
                {"HouseNumberInfo", ""},
                {"City", "Budapest"},
                {"ZipCode", "1111"},
                {"CountryIsoCode", "HU"},
                {"ContactName", "ZaldaVik"},
                {"ContactPhone", "+36301234567"},
                {"ContactEmail", sGLSUser}
            }},
            {"DeliveryAddress", New JObject From {
                {"Name", "Teszt Címzett"},
                {"Street", "Teszt utca"},
                {"HouseNumber", "2"},
                {"HouseNumberInfo", ""},
                {"City", "Budapest"},
                {"ZipCode", "1112"},
                {"CountryIsoCode", "HU"},
                {"ContactName", "Teszt Címzett"},
                {"ContactPhone", "+36301234567"},
                {"ContactEmail", "teszt@ceg.example"}
            }},
            {"ServiceList", New JArray},
            {"ParcelPropertyList", New JArray From {
                New JObject From {
                    {"Content", "Teszt csomag"},
                    {"PackageType", 2},
                    {"Height", 10},
                    {"Length", 20},
                    {"Width", 15},
                    {"Weight", 1.2}
                }
            }}
        })

        Dim oRoot As New JObject From {
            {"Username", sGLSUser},
            {"Password", PasswordJArray(sGLSPassw)},
            {"WebshopEngine", "MOST"},
            {"ParcelList", oParcelList},
            {"PrintPosition", 1}, ' 1 = bal felső negyedoldal.2.3.4.  4A4-es lapra
            {"ShowPrintDialog", False},
            {"TypeOfPrinter", "A4_2x2"}
            }


        ' --- Debug: request JSON mentése ---
        Directory.CreateDirectory("C:\temp")
        ' The request is saved before sending, so it is on disk even when the call fails.
        File.WriteAllText("C:\temp\gls_request.json", oRoot.ToString(Newtonsoft.Json.Formatting.Indented), Encoding.UTF8)

        ' --- Küldés ---
        Using oClient As New HttpClient()
            oClient.Timeout = TimeSpan.FromSeconds(60)

            Dim sJson As String = oRoot.ToString(Newtonsoft.Json.Formatting.None)

            Dim oContent As New StringContent(sJson, Encoding.UTF8, "application/json")

            ' .Result blocks the calling thread for up to the 60-second timeout.
            Dim oResponse = oClient.PostAsync(sGlsApiAlap, oContent).Result
            Dim sResponse = oResponse.Content.ReadAsStringAsync().Result

            ' --- Debug: response JSON mentése ---
            File.WriteAllText("C:\temp\gls_response.json", sResponse, Encoding.UTF8)

            ' --- HTTP szintű hiba ellenőrzés ---
            If oResponse.StatusCode = System.Net.HttpStatusCode.Unauthorized Then
                ' Unauthorized is tested before the generic success check so a credential problem
                ' gets its own message.
                MsgBox("Hibás GLS felhasználónév vagy jelszó.")
                Exit Sub
            End If

            If Not oResponse.IsSuccessStatusCode Then
                MsgBox("HTTP hiba: " & CInt(oResponse.StatusCode) & " - " & oResponse.ReasonPhrase & vbCrLf & sResponse)
                Exit Sub
            End If

            ' --- GLS válasz kiértékelése ---
            Dim oResp As JObject = JObject.Parse(sResponse)

            ' GLS API hiba ellenőrzés
            Dim oErrors As JArray = TryCast(oResp("PrintLabelsErrorList"), JArray)
            If oErrors IsNot Nothing AndAlso oErrors.Count > 0 Then
                ' Only the first entry of the error list is shown.
                MsgBox("GLS hiba: " & oErrors(0)("ErrorCode").ToString() & " - " & oErrors(0)("ErrorDescription").ToString())
                Exit Sub
            End If

            If oResp("Labels") IsNot Nothing Then
                Dim aPdfBytes As Byte()
                ' Labels may arrive as a Base64 string or as a JSON number array; both become the
                ' same PDF bytes.
                If oResp("Labels").Type = JTokenType.String Then
                    aPdfBytes = Convert.FromBase64String(oResp("Labels").ToString())
                Else
                    aPdfBytes = oResp("Labels").ToObject(Of Byte())()
                End If
                File.WriteAllBytes("C:\temp\gls_cimke.pdf", aPdfBytes)
            End If

            MsgBox("GLS teszt sikeres." & vbCrLf &
                       "Request: C:\temp\gls_request.json" & vbCrLf &
                       "Response: C:\temp\gls_response.json" & vbCrLf &
                       "Címke: C:\temp\gls_cimke.pdf")

        End Using
    End Sub

    ''' <summary>Jelszó SHA-512 hash-e byte tömbként JArray-be.</summary>
    Private Function PasswordJArray(password As String) As JArray
        Dim oArray As New JArray()
        Using sha As SHA512 = SHA512.Create()
            Dim aHash As Byte() = sha.ComputeHash(Encoding.UTF8.GetBytes(password))
            ' Each digest byte is added as an integer from 0 to 255.
            For Each nByte As Byte In aHash
                oArray.Add(CInt(nByte))
            Next
        End Using
        Return oArray
    End Function

    ''' <summary>DateTime konvertálása GLS JSON formátumra: /Date(millisec)/</summary>
    Private Function GLSDate(ertek As Date) As String
        ' Date.Today has Kind Local, so the offset is local and the milliseconds count the UTC
        ' instant of local midnight; at UTC+1 that is 23:00 UTC of the day before.
        Dim ms As Long = New DateTimeOffset(ertek).ToUnixTimeMilliseconds()
        Return "/Date(" & ms.ToString() & ")/"
    End Function

End Module
