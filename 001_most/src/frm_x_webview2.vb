''' <summary>
''' Hosts a WebView2 browser that opens the AI page with a token and routes link clicks. Http or
''' https links to other hosts open in the system browser, and links with the most scheme open
''' program windows chosen by host name and numeric id. Any other navigation goes ahead. The Load
''' handler sets up the control, attaches the response handler and navigates. NavigationStarting
''' saves the current address as the last good URL, which the response handler reloads when the main
''' page returns an error status.
''' </summary>
Public Class frm_x_webview2


    Dim cUtolsoJoUrl As String = ""
    Public cToken As String = ""

    ''' <summary>
    ''' Blocks a second error recovery while one redirect and its message are still pending.
    ''' </summary>
    Private bHibasOldalKezelese As Boolean = False

    Private Sub WebView21_Click(sender As Object, e As EventArgs) Handles WebView21.Click

    End Sub

    Private Sub WebView21_NavigationStarting(sender As Object, e As Microsoft.Web.WebView2.Core.CoreWebView2NavigationStartingEventArgs) Handles WebView21.NavigationStarting

        ' Source still holds the page being left, so it is saved as the address to fall back to
        ' after an error.
        If WebView21.Source IsNot Nothing Then
            cUtolsoJoUrl = WebView21.Source.AbsoluteUri
        End If

        Dim uriWebezes As Uri = Nothing
        Dim cBelsoUrl As String

        If Uri.TryCreate(e.Uri, UriKind.Absolute, uriWebezes) AndAlso
            (uriWebezes.Scheme = Uri.UriSchemeHttp OrElse uriWebezes.Scheme = Uri.UriSchemeHttps) AndAlso
            Not uriWebezes.Host.Equals("most.example", StringComparison.OrdinalIgnoreCase) Then
            ' Az eredeti külső weboldalt böngészőben nyitjuk meg
            e.Cancel = True
            Try
                Process.Start(uriWebezes.AbsoluteUri)
            Catch ex As Exception
                pt_MsgBox.MsgBox("A weboldal megnyitása nem sikerült." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "MOST AI")
            End Try

        ElseIf Uri.TryCreate(e.Uri, UriKind.Absolute, uriWebezes) Then
            ' belsó linkek kezelése
            If Not uriWebezes.Scheme.Equals("most", StringComparison.OrdinalIgnoreCase) Then Exit Sub

            e.Cancel = True
            cBelsoUrl = Uri.UnescapeDataString(uriWebezes.AbsolutePath.TrimStart("/"c))
            If String.IsNullOrWhiteSpace(cBelsoUrl) Then Exit Sub

            ' The host picks the target window. An unknown host or a non-numeric id does nothing,
            ' because the navigation is already cancelled.
            Select Case uriWebezes.Host.ToLowerInvariant()
                Case "bizonylat"
                    Dim nBizonylatId As Integer
                    If Integer.TryParse(cBelsoUrl, nBizonylatId) Then
                        bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nBizonylatId, New bizonylat_nyomtatas.NyomtatasParameterei(), "", True, False, False, False, False, False)
                    End If
                Case "vetelijegy"
                    Dim nVetelijegyId As Integer
                    If Integer.TryParse(cBelsoUrl, nVetelijegyId) Then

                    End If
                Case "bejovoszamla"
                    Dim nBejovoszamlaId As Integer
                    If Integer.TryParse(cBelsoUrl, nBejovoszamlaId) Then
                        e.Cancel = True
                        ' BeginInvoke opens the window only after this navigation event has
                        ' returned.
                        BeginInvoke(Sub() pt_bejovoszamlamodul.BejovoSzamlaFileokMegtekintese({nBejovoszamlaId}, False, False))

                    End If
                Case "ugyfel"
                    Dim nUgyfelId As Integer
                    If Integer.TryParse(cBelsoUrl, nUgyfelId) Then
                        e.Cancel = True
                        BeginInvoke(Sub() pt.t_UjUgyfelfelviteleVagyModositasa(Me, "Ügyfél adatlap", nUgyfelId, "", -1, 0))
                    End If
                Case "tetel"
                    Dim nTetelId As Integer
                    If Integer.TryParse(cBelsoUrl, nTetelId) Then
                        e.Cancel = True
                        BeginInvoke(Sub() pt.frm_Main_ref.TetelekEsSzolgaltatasokTorzs(False, nTetelId, "", False))
                    End If

                Case "munkalap"
                    Dim nMunkalapId As Integer
                    If Integer.TryParse(cBelsoUrl, nMunkalapId) Then

                    End If
            End Select
        End If
    End Sub

    Private Async Sub frm_x_webview2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Await WebView21.EnsureCoreWebView2Async()
            ' The handler is attached here because CoreWebView2 does not exist until
            ' EnsureCoreWebView2Async completes.
            AddHandler WebView21.CoreWebView2.WebResourceResponseReceived, AddressOf WebView21_WebResourceResponseReceived

            ' Token hozzáadása az URL-hez
            WebView21.CoreWebView2.Navigate("https://most.example/most/ai/?token=" & cToken)
        Catch ex As Exception
            pt_MsgBox.MsgBox("A MOST AI felület megnyitása nem sikerült." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "MOST AI")
            BeginInvoke(New MethodInvoker(AddressOf Close)) ' a Load után: Monón a betöltés közben bezárt MDI ablak hibát okoz
        End Try
    End Sub

    Private Sub WebView21_WebResourceResponseReceived(sender As Object, e As Microsoft.Web.WebView2.Core.CoreWebView2WebResourceResponseReceivedEventArgs)
        If e.Response.StatusCode < 400 Then
            Exit Sub
        End If

        ' Error responses for sub-resources are ignored, and only the response for the current
        ' top-level address starts recovery.
        If WebView21.Source Is Nothing OrElse
           Not String.Equals(e.Request.Uri, WebView21.Source.AbsoluteUri, StringComparison.OrdinalIgnoreCase) Then
            Exit Sub
        End If

        If bHibasOldalKezelese Then Exit Sub
        bHibasOldalKezelese = True

        ' The redirect and message run later through BeginInvoke. The flag is cleared only after
        ' the message call returns, so errors during the redirect are skipped.
        BeginInvoke(Sub()
                        If cUtolsoJoUrl = "" Then
                            ' With no saved good address, the AI start page loads without a token.
                            WebView21.CoreWebView2.Navigate("https://most.example/most/ai/")
                        Else
                            WebView21.CoreWebView2.Navigate(cUtolsoJoUrl)
                        End If
                        pt_MsgBox.MsgBox("A hivatkozott oldal nem található vagy nem érhető el.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "MOST AI")
                        bHibasOldalKezelese = False
                    End Sub)
    End Sub


End Class
