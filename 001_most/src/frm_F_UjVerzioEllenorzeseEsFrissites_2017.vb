' Offers a newer build of the running program, then downloads and launches its installer. The
' Shown handler asks the server for a version string and for the installer file's Last-Modified
' date, and compares each with the local product version and executable write time. It also sets
' the temp download path, so it must run before Rendben. Rendben starts an async WebClient
' download, and the completion handler starts the installer silently and ends this process.
' Cancelling stops the download and closes the form.
Imports System.IO
Imports System.Net
Public Class frm_F_UjVerzioEllenorzeseEsFrissites_2017
    Public lForce As Boolean = False
    Public lLetoltesKesz As Boolean = False
    Private webClient As New WebClient
    Private cDestinationPath As String

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) _
        Handles cmd_Megsem.Click

        ' A cancelled download still raises DownloadFileCompleted, and
        ' client_DownloadFileCompletedEllenorzott returns early on e.Cancelled, so the installer
        ' is not started.
        webClient.CancelAsync()
        RemoveHandler webClient.DownloadProgressChanged, AddressOf client_ProgressChanged
        webClient.Dispose()

        pt.Dolgozom(Me, False)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Sends a HEAD request with a 10 second timeout. It returns the file's Last-Modified time in
    ''' UTC, or Nothing on any failure, so callers must check HasValue.
    ''' </summary>
    Private Function SzerverenLevoMostExeDatuma() As DateTime?
        Try
            Dim req As HttpWebRequest = CType(WebRequest.Create("https://most.zaldavik.hu/download/most.exe"), HttpWebRequest)
            req.Method = "HEAD"
            req.Timeout = 10000
            Using res As HttpWebResponse = CType(req.GetResponse(), HttpWebResponse)
                Return res.LastModified.ToUniversalTime()
            End Using
        Catch
            Return Nothing
        End Try
    End Function
    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Rendben()
    End Sub
    ''' <summary>
    ''' The button is disabled here, so the handlers below are attached only once per form.
    ''' </summary>
    Private Sub Rendben()
        pt.Dolgozom(Me, True)
        Me.ProgressBar1.Visible = True
        Me.lbl_Byte.Text = "0.00 " & pt_dic.x("Megabájt letöltve...")
        Me.lbl_Byte.Visible = True
        Me.AcceptButton = Nothing
        Me.cmd_Rendben.Enabled = False
        Me.Label4.Enabled = False
        AddHandler webClient.DownloadProgressChanged, AddressOf client_ProgressChanged
        AddHandler webClient.DownloadFileCompleted, AddressOf client_DownloadFileCompletedEllenorzott
        Dim acURL As String = "https://most.zaldavik.hu/download/zaldavik_most_telepito.exe"
        Dim acUpdateUrl As String = "https://most.zaldavik.hu/download/zaldavik_most_frissites.exe"
        ' Any exception, timeout or non-OK status keeps acURL on the full installer. The smaller
        ' update package is used only when its HEAD answers 200 within 3 seconds.
        Try
            Dim req As HttpWebRequest = CType(WebRequest.Create(acUpdateUrl), HttpWebRequest)
            req.Method = "HEAD"
            req.Timeout = 3000
            Using res = CType(req.GetResponse(), HttpWebResponse)
                If res.StatusCode = HttpStatusCode.OK Then
                    acURL = acUpdateUrl
                End If
            End Using
        Catch
        End Try
        webClient.DownloadFileAsync(New Uri(acURL), cDestinationPath)
    End Sub

    Private Sub Rendben_20260310ig()
        pt.Dolgozom(Me, True)
        Me.ProgressBar1.Visible = True
        Me.lbl_Byte.Text = "0.00 " & pt_dic.x("Megabájt letöltve...")
        Me.lbl_Byte.Visible = True
        Me.AcceptButton = Nothing
        Me.cmd_Rendben.Enabled = False
        Me.Label4.Enabled = False
        AddHandler webClient.DownloadProgressChanged, AddressOf client_ProgressChanged
        AddHandler webClient.DownloadFileCompleted, AddressOf client_DownloadFileCompletedEllenorzott
        webClient.DownloadFileAsync(New Uri("http://most.zaldavik.hu/download/zaldavik_most_telepito.exe"), cDestinationPath)
    End Sub

    ''' <summary>
    ''' The busy state is cleared on error, but the form stays open with Rendben disabled.
    ''' </summary>
    Private Sub client_DownloadFileCompletedEllenorzott(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        If e.Cancelled Then Return
        If e.Error IsNot Nothing Then
            pt.Dolgozom(Me, False)
            Return
        End If
        client_DownloadFileCompleted()
    End Sub

    ''' <summary>
    ''' A numeric Version comparison is used when both strings parse. Otherwise the web string is
    ''' compared with an equal-length prefix of the local one. For example, "5.3b" against "5.3a.1"
    ''' compares with "5.3a" and returns True.
    ''' </summary>
    Private Function UjabbVerzio(acWeb As String, acHelyi As String) As Boolean
        Dim vWeb As Version = Nothing
        Dim vHelyi As Version = Nothing
        If Version.TryParse(acWeb, vWeb) AndAlso Version.TryParse(acHelyi, vHelyi) Then
            Return vWeb > vHelyi
        End If
        Return acWeb > Mid(acHelyi, 1, acWeb.Length)
    End Function

    Public Sub client_DownloadFileCompleted()
        ' These are silent installer switches with the install directory set to the current
        ' startup folder. Single quotes are turned into double quotes so a path with spaces stays
        ' one argument.
        Dim acCommandArgument$ = "/SILENT " &
                            "/CLOSEAPPLICATIONS " &
                            "/DIR='" & Application.StartupPath & "' " &
                            "/COMPONENTS='kliens'"
        acCommandArgument = Replace(acCommandArgument, "'", Chr(34))
        pt.KillMostEmlekezteto()
        ' End stops this process right after the installer starts, so the running executable does
        ' not block the files being replaced.
        System.Diagnostics.Process.Start(cDestinationPath, acCommandArgument)
        End
    End Sub

    Public Sub client_ProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs)
        ' TotalBytesToReceive is -1 when the server sends no length. The bar is then left
        ' unchanged and only the megabyte label advances.
        Dim bytesIn As Double = Double.Parse(e.BytesReceived.ToString())
        Dim totalBytes As Double = Double.Parse(e.TotalBytesToReceive.ToString())
        Dim percentage As Double = bytesIn / totalBytes * 100
        If totalBytes > 0 Then
            Me.ProgressBar1.Value = Int32.Parse(Math.Truncate(percentage).ToString())
        End If
        ' For example, 5,767,168 bytes is 5,767,168 / 1024 / 1024 = 5.50 megabytes.
        Me.lbl_Byte.Text = Trim(Format(pt.SRound(bytesIn / 1024 / 1024, 2), "### ###0.00")) & " " & pt_dic.x("Megabájt letöltve...")
    End Sub

    Private Sub set_reg_chk_UjPrograobvoZozeseIndulaskor_CheckedChanged(sender As Object, e As EventArgs)
        pt.EgyBeallitasMenteseVezerloAlapjan(sender, False, "", 0)
    End Sub

    Private Sub lnk_ValtozasokListaja_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_ValtozasokListaja.LinkClicked
        Process.Start("http://most.zaldavik.hu/valtozasok_listaja")
    End Sub

    Private Sub frm_F_UjVerzioEllenorzeseEsFrissites_2017_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Azért fut le egyedül ezen az eseményen keresztül, mert így a főkeretből az Owner property-n keresztül el lehet érni a form Me.Text-jét

        Me.TabPage1.Text = Me.Text

        ' This path is shared by the download and the installer launch.
        Me.cDestinationPath = Path.GetTempPath() & "zaldavik_most_telepito.exe"

        Me.lbl_KiadasDatumSzerintVanUjabb.Visible = False
        Dim acWebDatum? As DateTime = SzerverenLevoMostExeDatuma()
        Dim acMostDatum As DateTime = System.IO.File.GetLastWriteTimeUtc(Application.ExecutablePath)
        ' Both times are formatted as fixed-width "yyyy.MM.dd HH:mm" strings, so string order
        ' matches time order to the minute and seconds are ignored. For example, "2024.05.02
        ' 10:15" > "2024.05.01 23:59" is True.
        Dim lDatumSzerintUjabbElerheto As Boolean = (acWebDatum.HasValue AndAlso acWebDatum.Value.ToLocalTime().ToString("yyyy.MM.dd HH:mm") > acMostDatum.ToLocalTime().ToString("yyyy.MM.dd HH:mm"))
        If lDatumSzerintUjabbElerheto Then
            Me.lbl_KiadasDatumSzerintVanUjabb.Text = "Viszont  futó alkalmazáshoz képest (" & acMostDatum.ToLocalTime().ToString("yyyy.MM.dd HH:mm") & ") elérhető egy újabb kiadás (" & acWebDatum.Value.ToLocalTime().ToString("yyyy.MM.dd HH:mm") & "), amely módosításokat és javításokat tartalmazhat."
            Me.lbl_KiadasDatumSzerintVanUjabb.Visible = True
        End If
        Dim acWebVerzio$ = pt.Strim(pt.VerzioszamLekerdezeseWebrol(), "", False)
        ' An empty version string is treated as a failed query, and the download button stays
        ' disabled.
        If acWebVerzio = "" Then
            Me.lbl_Statusz.Text = pt_dic.x("Internetes lekérdezés nem sikerült! Van internet kapcsolat?")
            Me.lbl_Statusz.ForeColor = Color.Red
        Else
            If UjabbVerzio(acWebVerzio, Application.ProductVersion) Then
                Me.lbl_Statusz.Text = pt_dic.x("Az Ön rendszere frissítésre szorul! Az elérhető verziószám:") & " " & acWebVerzio & "."
                Me.lbl_Statusz.ForeColor = Color.Red
            Else
                ' Orange means the version numbers match but the server file is newer by date.
                If lDatumSzerintUjabbElerheto Then
                    Me.lbl_Statusz.Text = pt_dic.x("Az Ön rendszere verziószám szerint naprakész.")
                    Me.lbl_Statusz.ForeColor = Color.Orange
                Else
                    Me.lbl_Statusz.Text = pt_dic.x("Az Ön rendszere naprakész.")
                    Me.lbl_Statusz.ForeColor = Color.Green
                End If
            End If
            If Not acWebDatum.HasValue Then
                Me.lbl_KiadasDatumSzerintVanUjabb.Text = "A dátum szerinti kiadás lekérdezése nem sikerült (hiba)!"
                Me.lbl_KiadasDatumSzerintVanUjabb.ForeColor = Color.Red
                Me.lbl_KiadasDatumSzerintVanUjabb.Visible = True
            End If
            ' When lForce is set, the download starts at once without waiting for the user.
            If Not Me.lForce Then
                Me.cmd_Rendben.Enabled = True
                Me.Label4.Enabled = True
            Else
                Me.cmd_Rendben.PerformClick()
            End If
        End If
    End Sub
End Class
