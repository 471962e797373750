' Shows a web-hosted news page in an embedded browser and keeps browsing inside that site. Each
' time the form becomes visible, a one-shot timer reads the last stored item id and sends it with
' the page request. Closing with the don't-show-again box checked fetches the current id in a
' hidden browser and stores it under the same setting name, so the next request carries it.
' Navigations outside the site's base address are cancelled, and http or https ones are passed to
' the system instead.
Imports System.Windows.Forms.ScrollBar

Public Class frm_x_Gyorshir

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        If chk_NejelenjenmegTobbet.CheckState = CheckState.Checked Then
            Dolgozom(Me, True)
            Dim tmpWebBrowser1 As New WebBrowser
            Dim Cnt As Integer = 0
            tmpWebBrowser1.Navigate("https://www.zaldavik.hu/pt_gyorshir/?program=most")
            ' Polls at most 6 times with Delay(500, Nothing), roughly three seconds in all, and
            ' DoEvents keeps messages flowing while the page loads.
            While tmpWebBrowser1.ReadyState <> WebBrowserReadyState.Complete And Cnt < 6
                Application.DoEvents()
                Delay(500, Nothing)
                Cnt += 1
            End While
            ' On timeout nothing is written, so the previously stored id stays.
            If Cnt >= 6 Then

            Else
                Dim pt_gyorshir_id As Integer = 0
                ' The whole body text of the page is read as the id.
                pt_gyorshir_id = CInt(Sval(tmpWebBrowser1.Document.Body.InnerText))
                RegWrite("UtolsóMegjelenítettGyorshírId", Str(pt_gyorshir_id))
            End If
            tmpWebBrowser1.Dispose()

            Dolgozom(Me, False)
        End If
        Me.Close()
    End Sub

    Private Sub lnk_teszt_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_teszt.LinkClicked
        WebBrowser1.Navigate("https://www.zaldavik.hu/pt_gyorshir/teszt.php")
    End Sub

    Private Sub frm_x_Gyorshir_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The test link is visible only when Fejlesztes() returns true.
        lnk_teszt.Visible = Fejlesztes()

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
    End Sub

    Private Sub WebBrowser1_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        Dim MyConst As String = "https://www.zaldavik.hu/pt_gyorshir/"
        ' The URL is cut to the base address's length, and both sides go through UA before they
        ' are compared.
        If UA(Strings.Left(e.Url.ToString, MyConst.Length), -1) <> UA(MyConst, -1) Then
            If e.Url.Scheme = Uri.UriSchemeHttp OrElse e.Url.Scheme = Uri.UriSchemeHttps Then
                System.Diagnostics.Process.Start(e.Url.ToString)
            End If
            ' Any outside address is cancelled, including non-web schemes, which are not opened
            ' anywhere.
            e.Cancel = True
        End If

    End Sub

    Private Sub frm_x_Gyorshir_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Disabling first makes each showing trigger one load.
        tmr_Load.Enabled = False
        Dolgozom(Me, True)
        ' With no stored value the default "0" applies, so the first request sends id 0.
        Dim UtolsoMegjelenitettGyorshirId As Integer = CInt(Sval(RegRead("UtolsóMegjelenítettGyorshírId", "0")))
        WebBrowser1.Navigate("https://www.zaldavik.hu/pt_gyorshir/?program=most&pt_gyorshir_id=" & UtolsoMegjelenitettGyorshirId)
        Dolgozom(Me, False)
    End Sub


End Class
