Imports Microsoft.Identity.Client
Imports System.Net.Http
Imports System.Text.Json

Public Class frm_teszt_2

    ' 1. Az Azure Portalon regisztrált rendszer adatai
    Dim clientID As String = "{your-client-id}"
    Dim redirectUri As String = "urn:ietf:wg:oauth:2.0:oob"
    ''' <summary>
    ''' .default requests every Graph permission configured for the registration instead of naming
    ''' each one.
    ''' </summary>
    Dim scopes() As String = {"https://graph.microsoft.com/.default"}

    ' Az alkalmazás objektuma
    Dim app As IPublicClientApplication

    ''' <summary>
    ''' Built once on load, so Button1 relies on this having run.
    ''' </summary>
    Private Sub frm_teszt_2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' 2. Az alkalmazás inicializálása
        app = PublicClientApplicationBuilder.Create(clientID) _
            .WithRedirectUri(redirectUri) _
            .Build()
    End Sub

    ''' <summary>
    ''' Shows the sign-in prompt on every click, even after an earlier successful sign-in.
    ''' </summary>
    Private Async Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' 3. A felhasználó bejelentkeztetése és a token beszerzése
        Dim result As AuthenticationResult
        Try
            result = Await app.AcquireTokenInteractive(scopes).ExecuteAsync()
        Catch ex As MsalClientException When ex.ErrorCode = MsalError.AuthenticationCanceledError
            Return
        End Try

        ' 4. Az access_token kinyerése
        Dim accessToken As String = result.AccessToken

        ' 5. A Graph API hívása az access_token segítségével
        Using client As New HttpClient()
            client.DefaultRequestHeaders.Authorization = New Headers.AuthenticationHeaderValue("Bearer", accessToken)
            Using response As HttpResponseMessage = Await client.GetAsync("https://graph.microsoft.com/v1.0/me/messages")

                ' 6. A válasz feldolgozása
                If response.IsSuccessStatusCode Then
                    ' The body is read only for a success status.
                    Dim responseContent As String = Await response.Content.ReadAsStringAsync()

                    ' A válasz deszerializálása JSON-ből .NET objektumba
                    Dim jsonResponse As JsonElement = JsonSerializer.Deserialize(Of JsonElement)(responseContent)
                End If
            End Using
        End Using
    End Sub
End Class
